using System.Drawing;
using System.Drawing.Drawing2D;
using System.Diagnostics;
using System.Windows.Forms;

namespace DravaVia
{
	[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated]
	public partial class Form1 : global::System.Windows.Forms.Form
	{
		//REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
		//Elle peut être modifiée en utilisant le Concepteur Windows Form.  
		//Ne la modifiez pas en utilisant l'éditeur de code.
		[global::System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.PictureBox1 = new PictureBox();
			this.Button305 = new Button();
			this.Panel44 = new Panel();
			this.Label225 = new Label();
			this.Button308 = new Button();
			this.Button309 = new Button();
			this.Button310 = new Button();
			this.Button311 = new Button();
			this.Label226 = new Label();
			this.NumericUpDown94 = new EditeurNombre();
			this.TextBox17 = new TextBox();
			this.Label227 = new Label();
			this.Label228 = new Label();
			this.TextBox18 = new TextBox();
			this.Button306 = new Button();
			this.Label229 = new Label();
			this.Button307 = new Button();
			this.Button312 = new Button();
			this.Button314 = new Button();
			this.CheckBox47 = new CheckBox();
			this.CheckBox48 = new CheckBox();
			this.Button315 = new Button();
			this.Label167 = new Label();
			this.Button316 = new Button();
			this.Button317 = new Button();
			this.Button319 = new Button();
			this.RichTextBox3 = new EditeurTexte();
			this.GroupBox96 = new GroupBox();
			this.Label168 = new Label();
			this.NumericUpDown95 = new EditeurNombre();
			this.NumericUpDown96 = new EditeurNombre();
			this.Label170 = new Label();
			this.Button318 = new Button();
			this.Button320 = new Button();
			this.Label230 = new Label();
			this.Button321 = new Button();
			this.PrintDocument6 = new System.Drawing.Printing.PrintDocument();
			this.Button323 = new Button();
			this.Button324 = new Button();
			this.PrintDocument7 = new System.Drawing.Printing.PrintDocument();
			this.Panel45 = new Panel();
			this.Label231 = new Label();
			this.Label232 = new Label();
			this.GroupBox97 = new GroupBox();
			this.Button327 = new Button();
			this.Button325 = new Button();
			this.RadioButton112 = new RadioButton();
			this.RadioButton113 = new RadioButton();
			this.NumericUpDown97 = new EditeurNombre();
			this.GroupBox98 = new GroupBox();
			this.NumericUpDown98 = new EditeurNombre();
			this.RadioButton114 = new RadioButton();
			this.RadioButton115 = new RadioButton();
			this.Label233 = new Label();
			this.Label234 = new Label();
			this.GroupBox99 = new GroupBox();
			this.RadioButton116 = new RadioButton();
			this.RadioButton117 = new RadioButton();
			this.RadioButton118 = new RadioButton();
			this.GroupBox100 = new GroupBox();
			this.RadioButton119 = new RadioButton();
			this.RadioButton120 = new RadioButton();
			this.Button322 = new Button();
			this.Button326 = new Button();
			this.Button328 = new Button();
			this.Button329 = new Button();
			this.Button330 = new Button();
			this.Button331 = new Button();
			this.Button332 = new Button();
			this.Panel46 = new Panel();
			this.Label235 = new Label();
			this.Label236 = new Label();
			this.Button333 = new Button();
			this.Button334 = new Button();
			this.Button335 = new Button();
			this.Button336 = new Button();
			this.Button337 = new Button();
			this.Panel47 = new Panel();
			this.Label237 = new Label();
			this.Button338 = new Button();
			this.Label238 = new Label();
			this.Panel48 = new Panel();
			this.Label239 = new Label();
			this.Button339 = new Button();
			this.Label240 = new Label();
			this.RichTextBox4 = new EditeurTexte();
			this.Button340 = new Button();
			this.GroupBox101 = new GroupBox();
			this.RadioButton121 = new RadioButton();
			this.RadioButton122 = new RadioButton();
			this.Button341 = new Button();
			this.GroupBox102 = new GroupBox();
			this.RadioButton123 = new RadioButton();
			this.RadioButton124 = new RadioButton();
			this.GroupBox103 = new GroupBox();
			this.Button342 = new Button();
			this.Button343 = new Button();
			this.Button344 = new Button();
			this.Button345 = new Button();
			this.Button346 = new Button();
			this.Button347 = new Button();
			this.Button348 = new Button();
			this.Button349 = new Button();
			this.GroupBox104 = new GroupBox();
			this.RadioButton125 = new RadioButton();
			this.Panel49 = new Panel();
			this.Button350 = new Button();
			this.NumericUpDown100 = new EditeurNombre();
			this.Label242 = new Label();
			this.Label243 = new Label();
			this.Button351 = new Button();
			this.Button352 = new Button();
			this.Panel50 = new Panel();
			this.Button354 = new Button();
			this.Label241 = new Label();
			this.Label244 = new Label();
			this.Panel51 = new Panel();
			this.PictureBox88 = new PictureBox();
			this.Button353 = new Button();
			this.Button355 = new Button();
			this.Button356 = new Button();
			this.Button357 = new Button();
			this.Button358 = new Button();
			this.Button359 = new Button();
			this.Button360 = new Button();
			this.PictureBox68 = new PictureBox();
			this.Button429 = new Button();
			this.Label277 = new Label();
			this.Label278 = new Label();
			this.Label279 = new Label();
			this.Label280 = new Label();
			this.PrintDocument11 = new System.Drawing.Printing.PrintDocument();
			this.NumericUpDown116 = new EditeurNombre();
			this.Label325 = new Label();
			this.Label326 = new Label();
			this.StatusBarPanel1 = new StatusBarPanel();
			this.Panel60 = new Panel();
			this.RadioButton138 = new RadioButton();
			this.RadioButton139 = new RadioButton();
			this.RadioButton140 = new RadioButton();
			this.ComboBox5 = new ComboBox();
			this.GroupBox125 = new GroupBox();
			this.NumericUpDown110 = new EditeurNombre();
			this.NumericUpDown111 = new EditeurNombre();
			this.NumericUpDown112 = new EditeurNombre();
			this.NumericUpDown113 = new EditeurNombre();
			this.NumericUpDown114 = new EditeurNombre();
			this.GroupBox126 = new GroupBox();
			this.ComboBox4 = new ComboBox();
			this.NumericUpDown115 = new EditeurNombre();
			this.Panel35 = new Panel();
			this.PrintDocument3 = new System.Drawing.Printing.PrintDocument();
			this.CheckBox28 = new CheckBox();
			this.CheckBox29 = new CheckBox();
			this.CheckBox30 = new CheckBox();
			this.CheckBox31 = new CheckBox();
			this.CheckBox32 = new CheckBox();
			this.CheckBox33 = new CheckBox();
			this.CheckBox34 = new CheckBox();
			this.CheckBox35 = new CheckBox();
			this.CheckBox36 = new CheckBox();
			this.CheckBox37 = new CheckBox();
			this.CheckBox38 = new CheckBox();
			this.CheckBox39 = new CheckBox();
			this.Button269 = new Button();
			this.Button272 = new Button();
			this.Button273 = new Button();
			this.PrintDocument4 = new System.Drawing.Printing.PrintDocument();
			this.Button275 = new Button();
			this.Button276 = new Button();
			this.PrintDocument5 = new System.Drawing.Printing.PrintDocument();
			this.CheckBox44 = new CheckBox();
			this.CheckBox59 = new CheckBox();
			this.CheckBox60 = new CheckBox();
			this.Panel54 = new Panel();
			this.Button381 = new Button();
			this.Button382 = new Button();
			this.Button389 = new Button();
			this.Label254 = new Label();
			this.Button390 = new Button();
			this.Button391 = new Button();
			this.Button392 = new Button();
			this.Label256 = new Label();
			this.Button393 = new Button();
			this.Label255 = new Label();
			this.Label257 = new Label();
			this.Button394 = new Button();
			this.Label258 = new Label();
			this.Button395 = new Button();
			this.Button396 = new Button();
			this.Label259 = new Label();
			this.Button397 = new Button();
			this.Button398 = new Button();
			this.Label260 = new Label();
			this.Button399 = new Button();
			this.Button400 = new Button();
			this.Button401 = new Button();
			this.Button402 = new Button();
			this.Button403 = new Button();
			this.PrintDocument10 = new System.Drawing.Printing.PrintDocument();
			this.Button404 = new Button();
			this.Panel55 = new Panel();
			this.Label262 = new Label();
			this.Button405 = new Button();
			this.Button406 = new Button();
			this.RichTextBox5 = new EditeurTexte();
			this.Label263 = new Label();
			this.Button407 = new Button();
			this.GroupBox108 = new GroupBox();
			this.RadioButton132 = new RadioButton();
			this.RadioButton133 = new RadioButton();
			this.Button408 = new Button();
			this.Button409 = new Button();
			this.Button410 = new Button();
			this.Button411 = new Button();
			this.Button412 = new Button();
			this.Label261 = new Label();
			this.MenuItem5 = new MenuItem();
			this.MenuItem58 = new MenuItem();
			this.Button413 = new Button();
			this.GroupBox109 = new GroupBox();
			this.Button414 = new Button();
			this.Button415 = new Button();
			this.Button416 = new Button();
			this.Button417 = new Button();
			this.Panel56 = new Panel();
			this.Button423 = new Button();
			this.Label265 = new Label();
			this.Label266 = new Label();
			this.Button418 = new Button();
			this.Button419 = new Button();
			this.Button420 = new Button();
			this.Button421 = new Button();
			this.GroupBox110 = new GroupBox();
			this.CheckBox53 = new CheckBox();
			this.RadioButton128 = new RadioButton();
			this.Button447 = new Button();
			this.Button448 = new Button();
			this.Button449 = new Button();
			this.Button450 = new Button();
			this.Button451 = new Button();
			this.NumericUpDown105 = new EditeurNombre();
			this.GroupBox120 = new GroupBox();
			this.NumericUpDown106 = new EditeurNombre();
			this.NumericUpDown107 = new EditeurNombre();
			this.GroupBox121 = new GroupBox();
			this.NumericUpDown108 = new EditeurNombre();
			this.Button455 = new Button();
			this.Label291 = new Label();
			this.Label293 = new Label();
			this.Label294 = new Label();
			this.GroupBox122 = new GroupBox();
			this.NumericUpDown109 = new EditeurNombre();
			this.Button452 = new Button();
			this.Button453 = new Button();
			this.Button454 = new Button();
			this.Button458 = new Button();
			this.Button459 = new Button();
			this.Button460 = new Button();
			this.Button461 = new Button();
			this.Button462 = new Button();
			this.Button463 = new Button();
			this.Button464 = new Button();
			this.Button465 = new Button();
			this.Button466 = new Button();
			this.Button467 = new Button();
			this.Label295 = new Label();
			this.Label296 = new Label();
			this.Label297 = new Label();
			this.Label298 = new Label();
			this.GroupBox123 = new GroupBox();
			this.RadioButton134 = new RadioButton();
			this.RadioButton135 = new RadioButton();
			this.RadioButton136 = new RadioButton();
			this.RadioButton137 = new RadioButton();
			this.Button469 = new Button();
			this.Label284 = new Label();
			this.Panel59 = new Panel();
			this.Button470 = new Button();
			this.Button474 = new Button();
			this.Label299 = new Label();
			this.Label300 = new Label();
			this.CheckBox56 = new CheckBox();
			this.CheckBox57 = new CheckBox();
			this.Label301 = new Label();
			this.Label302 = new Label();
			this.Label303 = new Label();
			this.Button471 = new Button();
			this.Label304 = new Label();
			this.Button472 = new Button();
			this.Button473 = new Button();
			this.Button475 = new Button();
			this.Button476 = new Button();
			this.Button477 = new Button();
			this.Button478 = new Button();
			this.Button479 = new Button();
			this.Label305 = new Label();
			this.Button480 = new Button();
			this.Panel1 = new Panel();
			this.NumericUpDown1 = new EditeurNombre();
			this.StatusBarPanel2 = new StatusBarPanel();
			this.NumericUpDown10 = new EditeurNombre();
			this.NumericUpDown11 = new EditeurNombre();
			this.Button67 = new Button();
			this.NumericUpDown12 = new EditeurNombre();
			this.Button70 = new Button();
			this.NumericUpDown13 = new EditeurNombre();
			this.NumericUpDown14 = new EditeurNombre();
			this.Button73 = new Button();
			this.NumericUpDown16 = new EditeurNombre();
			this.StatusBarPanel3 = new StatusBarPanel();
			this.RadioButton1 = new RadioButton();
			this.RadioButton10 = new RadioButton();
			this.RadioButton11 = new RadioButton();
			this.RadioButton14 = new RadioButton();
			this.TextBox3 = new TextBox();
			this.Button226 = new Button();
			this.Button227 = new Button();
			this.Button141 = new Button();
			this.GroupBox36 = new GroupBox();
			this.Button142 = new Button();
			this.Panel19 = new Panel();
			this.Label51 = new Label();
			this.Button143 = new Button();
			this.Button144 = new Button();
			this.Button145 = new Button();
			this.Button146 = new Button();
			this.Button147 = new Button();
			this.Panel20 = new Panel();
			this.CheckBox1 = new CheckBox();
			this.CheckBox2 = new CheckBox();
			this.GroupBox37 = new GroupBox();
			this.NumericUpDown2 = new EditeurNombre();
			this.Label52 = new Label();
			this.TextBox7 = new TextBox();
			this.GroupBox38 = new GroupBox();
			this.NumericUpDown47 = new EditeurNombre();
			this.Label76 = new Label();
			this.Label77 = new Label();
			this.NumericUpDown48 = new EditeurNombre();
			this.NumericUpDown32 = new EditeurNombre();
			this.Label53 = new Label();
			this.Button148 = new Button();
			this.Button149 = new Button();
			this.Label54 = new Label();
			this.NumericUpDown33 = new EditeurNombre();
			this.GroupBox39 = new GroupBox();
			this.Label55 = new Label();
			this.GroupBox40 = new GroupBox();
			this.Button150 = new Button();
			this.Button151 = new Button();
			this.RadioButton31 = new RadioButton();
			this.RadioButton32 = new RadioButton();
			this.RadioButton33 = new RadioButton();
			this.RadioButton34 = new RadioButton();
			this.RadioButton35 = new RadioButton();
			this.RadioButton36 = new RadioButton();
			this.PictureBox19 = new PictureBox();
			this.PictureBox39 = new PictureBox();
			this.PictureBox40 = new PictureBox();
			this.PictureBox41 = new PictureBox();
			this.PictureBox42 = new PictureBox();
			this.PictureBox43 = new PictureBox();
			this.PictureBox44 = new PictureBox();
			this.PictureBox45 = new PictureBox();
			this.PictureBox46 = new PictureBox();
			this.PictureBox47 = new PictureBox();
			this.PictureBox48 = new PictureBox();
			this.PictureBox49 = new PictureBox();
			this.GroupBox43 = new GroupBox();
			this.RadioButton41 = new RadioButton();
			this.RadioButton42 = new RadioButton();
			this.MenuItem32 = new MenuItem();
			this.MenuItem18 = new MenuItem();
			this.MenuItem20 = new MenuItem();
			this.Panel21 = new Panel();
			this.Label56 = new Label();
			this.Button152 = new Button();
			this.Label57 = new Label();
			this.Button153 = new Button();
			this.GroupBox44 = new GroupBox();
			this.RadioButton43 = new RadioButton();
			this.RadioButton44 = new RadioButton();
			this.Button508 = new Button();
			this.MenuItem94 = new MenuItem();
			this.Button509 = new Button();
			this.Button510 = new Button();
			this.Button511 = new Button();
			this.GroupBox59 = new GroupBox();
			this.Button512 = new Button();
			this.Panel14 = new Panel();
			this.NumericUpDown44 = new EditeurNombre();
			this.NumericUpDown34 = new EditeurNombre();
			this.Label103 = new Label();
			this.NumericUpDown25 = new EditeurNombre();
			this.Label59 = new Label();
			this.Button515 = new Button();
			this.Button514 = new Button();
			this.Button513 = new Button();
			this.Label335 = new Label();
			this.Label111 = new Label();
			this.Label337 = new Label();
			this.RadioButton165 = new RadioButton();
			this.RadioButton164 = new RadioButton();
			this.GroupBox131 = new GroupBox();
			this.GroupBox133 = new GroupBox();
			this.Button516 = new Button();
			this.TextBox21 = new TextBox();
			this.ComboBox6 = new ComboBox();
			this.GroupBox132 = new GroupBox();
			this.CheckBox65 = new CheckBox();
			this.GroupBox135 = new GroupBox();
			this.Label338 = new Label();
			this.Label336 = new Label();
			this.GroupBox134 = new GroupBox();
			this.Button519 = new Button();
			this.ComboBox7 = new ComboBox();
			this.GroupBox136 = new GroupBox();
			this.PrintDocument13 = new System.Drawing.Printing.PrintDocument();
			this.Button518 = new Button();
			this.ComboBox8 = new ComboBox();
			this.GroupBox137 = new GroupBox();
			this.Button520 = new Button();
			this.Button525 = new Button();
			this.Button524 = new Button();
			this.Button523 = new Button();
			this.Button522 = new Button();
			this.Button521 = new Button();
			this.Button526 = new Button();
			this.Button517 = new Button();
			this.Button527 = new Button();
			this.Button528 = new Button();
			this.Button529 = new Button();
			this.Button530 = new Button();
			this.MenuItem95 = new MenuItem();
			this.MenuItem96 = new MenuItem();
			this.MenuItem97 = new MenuItem();
			this.MenuItem98 = new MenuItem();
			this.GroupBox138 = new GroupBox();
			this.Label318 = new Label();
			this.Label320 = new Label();
			this.Button531 = new Button();
			this.Button265 = new Button();
			this.GroupBox81 = new GroupBox();
			this.Button267 = new Button();
			this.Button268 = new Button();
			this.Button266 = new Button();
			this.PictureBox81 = new PictureBox();
			this.PictureBox82 = new PictureBox();
			this.RadioButton74 = new RadioButton();
			this.RadioButton75 = new RadioButton();
			this.PictureBox83 = new PictureBox();
			this.RadioButton76 = new RadioButton();
			this.PictureBox84 = new PictureBox();
			this.RadioButton77 = new RadioButton();
			this.Label162 = new Label();
			this.GroupBox82 = new GroupBox();
			this.Button270 = new Button();
			this.Button271 = new Button();
			this.GroupBox83 = new GroupBox();
			this.GroupBox5 = new GroupBox();
			this.GroupBox8 = new GroupBox();
			this.GroupBox9 = new GroupBox();
			this.GroupBox13 = new GroupBox();
			this.GroupBox14 = new GroupBox();
			this.GroupBox15 = new GroupBox();
			this.GroupBox16 = new GroupBox();
			this.GroupBox17 = new GroupBox();
			this.GroupBox18 = new GroupBox();
			this.GroupBox20 = new GroupBox();
			this.GroupBox21 = new GroupBox();
			this.GroupBox22 = new GroupBox();
			this.RadioButton78 = new RadioButton();
			this.RadioButton79 = new RadioButton();
			this.RadioButton91 = new RadioButton();
			this.RadioButton92 = new RadioButton();
			this.RadioButton93 = new RadioButton();
			this.GroupBox84 = new GroupBox();
			this.TextBox15 = new TextBox();
			this.CheckBox43 = new CheckBox();
			this.Label163 = new Label();
			this.GroupBox86 = new GroupBox();
			this.Label164 = new Label();
			this.NumericUpDown73 = new EditeurNombre();
			this.GroupBox85 = new GroupBox();
			this.RadioButton94 = new RadioButton();
			this.RadioButton95 = new RadioButton();
			this.RadioButton96 = new RadioButton();
			this.RadioButton97 = new RadioButton();
			this.RadioButton98 = new RadioButton();
			this.RadioButton99 = new RadioButton();
			this.RadioButton100 = new RadioButton();
			this.RadioButton101 = new RadioButton();
			this.RadioButton102 = new RadioButton();
			this.Button75 = new Button();
			this.Button274 = new Button();
			this.GroupBox87 = new GroupBox();
			this.Button277 = new Button();
			this.Panel37 = new Panel();
			this.Label165 = new Label();
			this.Button279 = new Button();
			this.Button280 = new Button();
			this.Button281 = new Button();
			this.Button282 = new Button();
			this.Button283 = new Button();
			this.Label166 = new Label();
			this.Label169 = new Label();
			this.Label171 = new Label();
			this.Label172 = new Label();
			this.Button532 = new Button();
			this.GroupBox140 = new GroupBox();
			this.Button533 = new Button();
			this.Button534 = new Button();
			this.Button535 = new Button();
			this.Button536 = new Button();
			this.Button537 = new Button();
			this.MenuItem55 = new MenuItem();
			this.MenuItem99 = new MenuItem();
			this.Button538 = new Button();
			this.Button487 = new Button();
			this.MainMenu1 = new MainMenu();
			this.MenuItem1 = new MenuItem();
			this.Button1 = new Button();
			this.GroupBox1 = new GroupBox();
			this.MenuItem2 = new MenuItem();
			this.MenuItem3 = new MenuItem();
			this.GroupBox2 = new GroupBox();
			this.Label1 = new Label();
			this.GroupBox3 = new GroupBox();
			this.Button4 = new Button();
			this.Button5 = new Button();
			this.Button6 = new Button();
			this.Button7 = new Button();
			this.StatusBar1 = new StatusBar();
			this.GroupBox4 = new GroupBox();
			this.Button9 = new Button();
			this.Button10 = new Button();
			this.Button11 = new Button();
			this.Button12 = new Button();
			this.Button8 = new Button();
			this.MenuItem6 = new MenuItem();
			this.MenuItem8 = new MenuItem();
			this.GroupBox6 = new GroupBox();
			this.NumericUpDown3 = new EditeurNombre();
			this.Label2 = new Label();
			this.Label3 = new Label();
			this.NumericUpDown4 = new EditeurNombre();
			this.Label4 = new Label();
			this.NumericUpDown5 = new EditeurNombre();
			this.GroupBox7 = new GroupBox();
			this.Label5 = new Label();
			this.NumericUpDown6 = new EditeurNombre();
			this.Panel2 = new Panel();
			this.Panel3 = new Panel();
			this.Panel10 = new Panel();
			this.CheckBox64 = new CheckBox();
			this.Button48 = new Button();
			this.PrintDocument1 = new System.Drawing.Printing.PrintDocument();
			this.Panel7 = new Panel();
			this.Button77 = new Button();
			this.RadioButton3 = new RadioButton();
			this.RadioButton4 = new RadioButton();
			this.RadioButton5 = new RadioButton();
			this.RadioButton6 = new RadioButton();
			this.NumericUpDown18 = new EditeurNombre();
			this.Button78 = new Button();
			this.RadioButton7 = new RadioButton();
			this.RadioButton8 = new RadioButton();
			this.RadioButton19 = new RadioButton();
			this.RadioButton20 = new RadioButton();
			this.RadioButton21 = new RadioButton();
			this.NumericUpDown26 = new EditeurNombre();
			this.NumericUpDown31 = new EditeurNombre();
			this.CheckBox4 = new CheckBox();
			this.TextBox12 = new TextBox();
			this.TextBox13 = new TextBox();
			this.NumericUpDown50 = new EditeurNombre();
			this.NumericUpDown51 = new EditeurNombre();
			this.GroupBox72 = new GroupBox();
			this.Label173 = new Label();
			this.Label174 = new Label();
			this.Label175 = new Label();
			this.Label176 = new Label();
			this.Label177 = new Label();
			this.Label178 = new Label();
			this.Button278 = new Button();
			this.Button284 = new Button();
			this.Panel38 = new Panel();
			this.Label181 = new Label();
			this.Button285 = new Button();
			this.Button286 = new Button();
			this.Label180 = new Label();
			this.Label183 = new Label();
			this.Label184 = new Label();
			this.Label185 = new Label();
			this.Button287 = new Button();
			this.CheckBox45 = new CheckBox();
			this.CheckBox46 = new CheckBox();
			this.PictureBox85 = new PictureBox();
			this.NumericUpDown75 = new EditeurNombre();
			this.Label187 = new Label();
			this.GroupBox88 = new GroupBox();
			this.NumericUpDown76 = new EditeurNombre();
			this.Label188 = new Label();
			this.TextBox16 = new TextBox();
			this.CheckBox50 = new CheckBox();
			this.CheckBox51 = new CheckBox();
			this.GroupBox89 = new GroupBox();
			this.GroupBox90 = new GroupBox();
			this.GroupBox91 = new GroupBox();
			this.NumericUpDown77 = new EditeurNombre();
			this.Label189 = new Label();
			this.RadioButton103 = new RadioButton();
			this.RadioButton104 = new RadioButton();
			this.RadioButton105 = new RadioButton();
			this.Panel39 = new Panel();
			this.Label186 = new Label();
			this.PictureBox86 = new PictureBox();
			this.Button289 = new Button();
			this.Panel40 = new Panel();
			this.Button288 = new Button();
			this.Button290 = new Button();
			this.Button291 = new Button();
			this.Button292 = new Button();
			this.Button293 = new Button();
			this.Label190 = new Label();
			this.Button294 = new Button();
			this.Panel41 = new Panel();
			this.Label191 = new Label();
			this.Button295 = new Button();
			this.NumericUpDown74 = new EditeurNombre();
			this.Label192 = new Label();
			this.Label193 = new Label();
			this.Button296 = new Button();
			this.Label194 = new Label();
			this.NumericUpDown78 = new EditeurNombre();
			this.NumericUpDown79 = new EditeurNombre();
			this.NumericUpDown80 = new EditeurNombre();
			this.NumericUpDown81 = new EditeurNombre();
			this.NumericUpDown82 = new EditeurNombre();
			this.Button154 = new Button();
			this.GroupBox45 = new GroupBox();
			this.RadioButton45 = new RadioButton();
			this.RadioButton46 = new RadioButton();
			this.RadioButton47 = new RadioButton();
			this.RadioButton49 = new RadioButton();
			this.RadioButton50 = new RadioButton();
			this.PictureBox51 = new PictureBox();
			this.PictureBox52 = new PictureBox();
			this.PictureBox53 = new PictureBox();
			this.PictureBox54 = new PictureBox();
			this.RadioButton51 = new RadioButton();
			this.PictureBox56 = new PictureBox();
			this.GroupBox46 = new GroupBox();
			this.PictureBox55 = new PictureBox();
			this.GroupBox47 = new GroupBox();
			this.RadioButton52 = new RadioButton();
			this.RadioButton59 = new RadioButton();
			this.PictureBox57 = new PictureBox();
			this.Button155 = new Button();
			this.MenuItem30 = new MenuItem();
			this.RadioButton39 = new RadioButton();
			this.RadioButton40 = new RadioButton();
			this.PictureBox50 = new PictureBox();
			this.PictureBox59 = new PictureBox();
			this.RadioButton58 = new RadioButton();
			this.RadioButton61 = new RadioButton();
			this.Button129 = new Button();
			this.MenuItem36 = new MenuItem();
			this.MenuItem37 = new MenuItem();
			this.FolderBrowserDialog1 = new FolderBrowserDialog();
			this.MenuItem23 = new MenuItem();
			this.MenuItem24 = new MenuItem();
			this.PictureBox60 = new PictureBox();
			this.MenuItem38 = new MenuItem();
			this.GroupBox42 = new GroupBox();
			this.Button158 = new Button();
			this.Panel22 = new Panel();
			this.Button159 = new Button();
			this.Button160 = new Button();
			this.Button161 = new Button();
			this.Button162 = new Button();
			this.Button163 = new Button();
			this.Label38 = new Label();
			this.Label58 = new Label();
			this.Button164 = new Button();
			this.Panel24 = new Panel();
			this.Label60 = new Label();
			this.Label61 = new Label();
			this.GroupBox48 = new GroupBox();
			this.RadioButton63 = new RadioButton();
			this.RadioButton64 = new RadioButton();
			this.RadioButton65 = new RadioButton();
			this.Button165 = new Button();
			this.GroupBox49 = new GroupBox();
			this.ComboBox2 = new ComboBox();
			this.NumericUpDown35 = new EditeurNombre();
			this.TextBox4 = new TextBox();
			this.NumericUpDown37 = new EditeurNombre();
			this.Label63 = new Label();
			this.Label64 = new Label();
			this.GroupBox50 = new GroupBox();
			this.Panel12 = new Panel();
			this.GroupBox24 = new GroupBox();
			this.NumericUpDown24 = new EditeurNombre();
			this.Button105 = new Button();
			this.GroupBox25 = new GroupBox();
			this.RadioButton15 = new RadioButton();
			this.RadioButton16 = new RadioButton();
			this.Label33 = new Label();
			this.Button110 = new Button();
			this.ListView1 = new ListView();
			this.Button111 = new Button();
			this.Button112 = new Button();
			this.Button115 = new Button();
			this.Button116 = new Button();
			this.Button117 = new Button();
			this.Button118 = new Button();
			this.Button119 = new Button();
			this.Panel13 = new Panel();
			this.Label34 = new Label();
			this.Button120 = new Button();
			this.Button121 = new Button();
			this.Button122 = new Button();
			this.Button123 = new Button();
			this.Button126 = new Button();
			this.Button127 = new Button();
			this.Panel15 = new Panel();
			this.TextBox1 = new TextBox();
			this.Button128 = new Button();
			this.Button140 = new Button();
			this.Panel43 = new Panel();
			this.Panel16 = new Panel();
			this.Button130 = new Button();
			this.Button131 = new Button();
			this.Button132 = new Button();
			this.PictureBox16 = new PictureBox();
			this.Panel17 = new Panel();
			this.Panel18 = new Panel();
			this.Button133 = new Button();
			this.Button134 = new Button();
			this.Button135 = new Button();
			this.RichTextBox2 = new EditeurTexte();
			this.RadioButton24 = new RadioButton();
			this.RadioButton25 = new RadioButton();
			this.RadioButton26 = new RadioButton();
			this.RadioButton27 = new RadioButton();
			this.RadioButton28 = new RadioButton();
			this.NumericUpDown27 = new EditeurNombre();
			this.NumericUpDown28 = new EditeurNombre();
			this.NumericUpDown29 = new EditeurNombre();
			this.CheckBox14 = new CheckBox();
			this.CheckBox15 = new CheckBox();
			this.CheckBox12 = new CheckBox();
			this.CheckBox13 = new CheckBox();
			this.CheckBox6 = new CheckBox();
			this.CheckBox11 = new CheckBox();
			this.NumericUpDown30 = new EditeurNombre();
			this.RadioButton29 = new RadioButton();
			this.RadioButton30 = new RadioButton();
			this.Label49 = new Label();
			this.TextBox2 = new TextBox();
			this.ListBox1 = new ListBox();
			this.RichTextBox1 = new EditeurTexte();
			this.Panel34 = new Panel();
			this.Button237 = new Button();
			this.Button238 = new Button();
			this.RadioButton67 = new RadioButton();
			this.NumericUpDown56 = new EditeurNombre();
			this.GroupBox61 = new GroupBox();
			this.NumericUpDown57 = new EditeurNombre();
			this.NumericUpDown58 = new EditeurNombre();
			this.NumericUpDown59 = new EditeurNombre();
			this.Label135 = new Label();
			this.LabelDivisions = new Label();
			this.LabelRatioEcri = new Label();
			this.LabelRatioImprime = new Label();
			this.LabelEchelle = new Label();
			this.LabelDxfMini = new Label();
			this.LabelTeklaMini = new Label();
			this.GroupBoxTekla = new GroupBox();
			this.NumericUpDown60 = new EditeurNombre();
			this.RadioButton69 = new RadioButton();
			this.RadioButton70 = new RadioButton();
			this.CheckBox21 = new CheckBox();
			this.NumericUpDown61 = new EditeurNombre();
			this.NumericUpDown83 = new EditeurNombre();
			this.Label195 = new Label();
			this.Label196 = new Label();
			this.Label197 = new Label();
			this.Label198 = new Label();
			this.Label199 = new Label();
			this.Label200 = new Label();
			this.NumericUpDown84 = new EditeurNombre();
			this.Label201 = new Label();
			this.NumericUpDown85 = new EditeurNombre();
			this.Label202 = new Label();
			this.Label203 = new Label();
			this.NumericUpDown86 = new EditeurNombre();
			this.NumericUpDown87 = new EditeurNombre();
			this.Label204 = new Label();
			this.NumericUpDown88 = new EditeurNombre();
			this.Label205 = new Label();
			this.Label206 = new Label();
			this.NumericUpDown89 = new EditeurNombre();
			this.NumericUpDown90 = new EditeurNombre();
			this.Label207 = new Label();
			this.NumericUpDown91 = new EditeurNombre();
			this.Label208 = new Label();
			this.PictureBox87 = new PictureBox();
			this.GroupBox92 = new GroupBox();
			this.RadioButton106 = new RadioButton();
			this.RadioButton107 = new RadioButton();
			this.GroupBox93 = new GroupBox();
			this.Label209 = new Label();
			this.Label210 = new Label();
			this.Label211 = new Label();
			this.Label212 = new Label();
			this.Label213 = new Label();
			this.Label214 = new Label();
			this.Label215 = new Label();
			this.Label216 = new Label();
			this.Label217 = new Label();
			this.Label218 = new Label();
			this.Label219 = new Label();
			this.Label220 = new Label();
			this.Label221 = new Label();
			this.Label222 = new Label();
			this.RadioButton108 = new RadioButton();
			this.Panel42 = new Panel();
			this.Label223 = new Label();
			this.NumericUpDown92 = new EditeurNombre();
			this.Label224 = new Label();
			this.Button298 = new Button();
			this.Button299 = new Button();
			this.Label179 = new Label();
			this.NumericUpDown93 = new EditeurNombre();
			this.Label182 = new Label();
			this.Button297 = new Button();
			this.Button300 = new Button();
			this.GroupBox94 = new GroupBox();
			this.RadioButton109 = new RadioButton();
			this.RadioButton110 = new RadioButton();
			this.Button301 = new Button();
			this.RadioButton111 = new RadioButton();
			this.GroupBox95 = new GroupBox();
			this.Button303 = new Button();
			this.Button304 = new Button();
			this.Button302 = new Button();
			this.Label65 = new Label();
			this.Label66 = new Label();
			this.NumericUpDown38 = new EditeurNombre();
			this.NumericUpDown39 = new EditeurNombre();
			this.Button166 = new Button();
			this.Button167 = new Button();
			this.Button168 = new Button();
			this.Button169 = new Button();
			this.Button170 = new Button();
			this.Button171 = new Button();
			this.Button172 = new Button();
			this.GroupBox51 = new GroupBox();
			this.NumericUpDown36 = new EditeurNombre();
			this.Button173 = new Button();
			this.Button174 = new Button();
			this.Panel25 = new Panel();
			this.Button175 = new Button();
			this.Label62 = new Label();
			this.Label67 = new Label();
			this.GroupBox52 = new GroupBox();
			this.Button176 = new Button();
			this.Button177 = new Button();
			this.GroupBox53 = new GroupBox();
			this.GroupBox54 = new GroupBox();
			this.Button178 = new Button();
			this.Button179 = new Button();
			this.Button180 = new Button();
			this.Button181 = new Button();
			this.Button182 = new Button();
			this.Button183 = new Button();
			this.Button184 = new Button();
			this.Panel26 = new Panel();
			this.GroupBox55 = new GroupBox();
			this.NumericUpDown40 = new EditeurNombre();
			this.Button185 = new Button();
			this.Button186 = new Button();
			this.Button187 = new Button();
			this.Button188 = new Button();
			this.NumericUpDown41 = new EditeurNombre();
			this.Button189 = new Button();
			this.Button190 = new Button();
			this.Button191 = new Button();
			this.Panel27 = new Panel();
			this.GroupBox56 = new GroupBox();
			this.NumericUpDown42 = new EditeurNombre();
			this.Button192 = new Button();
			this.Button193 = new Button();
			this.GroupBox57 = new GroupBox();
			this.NumericUpDown43 = new EditeurNombre();
			this.Button194 = new Button();
			this.Button195 = new Button();
			this.Button196 = new Button();
			this.Button197 = new Button();
			this.Button198 = new Button();
			this.Button199 = new Button();
			this.Button200 = new Button();
			this.Button201 = new Button();
			this.Button243 = new Button();
			this.NumericUpDown62 = new EditeurNombre();
			this.Button156 = new Button();
			this.NumericUpDown63 = new EditeurNombre();
			this.CheckBox22 = new CheckBox();
			this.NumericUpDown64 = new EditeurNombre();
			this.GroupBox74 = new GroupBox();
			this.NumericUpDown65 = new EditeurNombre();
			this.NumericUpDown66 = new EditeurNombre();
			this.Button249 = new Button();
			this.CheckBox41 = new CheckBox();
			this.Button263 = new Button();
			this.Button264 = new Button();
			this.Button361 = new Button();
			this.Button362 = new Button();
			this.Button363 = new Button();
			this.Button364 = new Button();
			this.Button365 = new Button();
			this.Button366 = new Button();
			this.CheckBox49 = new CheckBox();
			this.Button367 = new Button();
			this.Button157 = new Button();
			this.MenuItem57 = new MenuItem();
			this.Button368 = new Button();
			this.Button369 = new Button();
			this.Button370 = new Button();
			this.Button371 = new Button();
			this.Button372 = new Button();
			this.Button373 = new Button();
			this.Button374 = new Button();
			this.GroupBox105 = new GroupBox();
			this.NumericUpDown99 = new EditeurNombre();
			this.RadioButton126 = new RadioButton();
			this.RadioButton127 = new RadioButton();
			this.CheckBox52 = new CheckBox();
			this.GroupBox106 = new GroupBox();
			this.RadioButton129 = new RadioButton();
			this.Button375 = new Button();
			this.Button313 = new Button();
			this.Panel52 = new Panel();
			this.GroupBox107 = new GroupBox();
			this.Button377 = new Button();
			this.Button378 = new Button();
			this.Label245 = new Label();
			this.Label246 = new Label();
			this.Button376 = new Button();
			this.NumericUpDown101 = new EditeurNombre();
			this.Label247 = new Label();
			this.Label248 = new Label();
			this.NumericUpDown102 = new EditeurNombre();
			this.Label249 = new Label();
			this.NumericUpDown103 = new EditeurNombre();
			this.Label250 = new Label();
			this.NumericUpDown104 = new EditeurNombre();
			this.RadioButton130 = new RadioButton();
			this.RadioButton131 = new RadioButton();
			this.Button379 = new Button();
			this.Button380 = new Button();
			this.Panel53 = new Panel();
			this.Button383 = new Button();
			this.Button384 = new Button();
			this.Label251 = new Label();
			this.Label252 = new Label();
			this.Button385 = new Button();
			this.Label253 = new Label();
			this.Button386 = new Button();
			this.Button387 = new Button();
			this.Button388 = new Button();
			this.Button202 = new Button();
			this.Button203 = new Button();
			this.Panel28 = new Panel();
			this.Panel29 = new Panel();
			this.Label68 = new Label();
			this.Label69 = new Label();
			this.Button204 = new Button();
			this.Button205 = new Button();
			this.Label70 = new Label();
			this.Button207 = new Button();
			this.PictureBox61 = new PictureBox();
			this.PictureBox62 = new PictureBox();
			this.PictureBox63 = new PictureBox();
			this.PictureBox64 = new PictureBox();
			this.PictureBox65 = new PictureBox();
			this.PictureBox66 = new PictureBox();
			this.GroupBox66 = new GroupBox();
			this.RadioButton80 = new RadioButton();
			this.RadioButton81 = new RadioButton();
			this.Button208 = new Button();
			this.PrintDocument2 = new System.Drawing.Printing.PrintDocument();
			this.Button209 = new Button();
			this.Button210 = new Button();
			this.NumericUpDown45 = new EditeurNombre();
			this.Button211 = new Button();
			this.Button212 = new Button();
			this.GroupBox67 = new GroupBox();
			this.Label71 = new Label();
			this.Label72 = new Label();
			this.GroupBox68 = new GroupBox();
			this.PictureBox67 = new PictureBox();
			this.Button213 = new Button();
			this.Button214 = new Button();
			this.Label74 = new Label();
			this.TextBox5 = new TextBox();
			this.Panel30 = new Panel();
			this.Label73 = new Label();
			this.Label75 = new Label();
			this.TextBox6 = new TextBox();
			this.TextBox8 = new TextBox();
			this.Label78 = new Label();
			this.TextBox9 = new TextBox();
			this.Label79 = new Label();
			this.TextBox10 = new TextBox();
			this.Label80 = new Label();
			this.TextBox11 = new TextBox();
			this.Label81 = new Label();
			this.Button215 = new Button();
			this.MenuItem15 = new MenuItem();
			this.MenuItem17 = new MenuItem();
			this.Button93 = new Button();
			this.Button216 = new Button();
			this.Label82 = new Label();
			this.Panel31 = new Panel();
			this.Label83 = new Label();
			this.Label84 = new Label();
			this.Button217 = new Button();
			this.GroupBox69 = new GroupBox();
			this.RadioButton82 = new RadioButton();
			this.RadioButton83 = new RadioButton();
			this.RadioButton84 = new RadioButton();
			this.RadioButton85 = new RadioButton();
			this.RadioButton86 = new RadioButton();
			this.CheckBox54 = new CheckBox();
			this.CheckBox55 = new CheckBox();
			this.Button422 = new Button();
			this.Button424 = new Button();
			this.Panel57 = new Panel();
			this.Button428 = new Button();
			this.Label11 = new Label();
			this.Label264 = new Label();
			this.Label267 = new Label();
			this.GroupBox111 = new GroupBox();
			this.GroupBox112 = new GroupBox();
			this.Label268 = new Label();
			this.Button425 = new Button();
			this.Button426 = new Button();
			this.Button427 = new Button();
			this.Button430 = new Button();
			this.Button431 = new Button();
			this.Button432 = new Button();
			this.Label269 = new Label();
			this.Label270 = new Label();
			this.Label271 = new Label();
			this.Label272 = new Label();
			this.Label273 = new Label();
			this.GroupBox113 = new GroupBox();
			this.Button433 = new Button();
			this.Button434 = new Button();
			this.Button435 = new Button();
			this.Button436 = new Button();
			this.Button437 = new Button();
			this.Label274 = new Label();
			this.Button438 = new Button();
			this.Label275 = new Label();
			this.Label276 = new Label();
			this.Button439 = new Button();
			this.GroupBox114 = new GroupBox();
			this.Button440 = new Button();
			this.Button441 = new Button();
			this.GroupBox115 = new GroupBox();
			this.TextBox19 = new TextBox();
			this.Label281 = new Label();
			this.TextBox20 = new TextBox();
			this.Label282 = new Label();
			this.Button442 = new Button();
			this.GroupBox116 = new GroupBox();
			this.GroupBox117 = new GroupBox();
			this.Button445 = new Button();
			this.Button446 = new Button();
			this.ComboBox3 = new ComboBox();
			this.Label283 = new Label();
			this.GroupBox118 = new GroupBox();
			this.Button443 = new Button();
			this.Panel58 = new Panel();
			this.Label285 = new Label();
			this.Label286 = new Label();
			this.Label287 = new Label();
			this.Label288 = new Label();
			this.Label289 = new Label();
			this.Button444 = new Button();
			this.GroupBox119 = new GroupBox();
			this.Label85 = new Label();
			this.Label86 = new Label();
			this.Label87 = new Label();
			this.Panel32 = new Panel();
			this.Label88 = new Label();
			this.Label89 = new Label();
			this.GroupBox70 = new GroupBox();
			this.RadioButton87 = new RadioButton();
			this.RadioButton88 = new RadioButton();
			this.RadioButton89 = new RadioButton();
			this.Button218 = new Button();
			this.GroupBox71 = new GroupBox();
			this.RadioButton90 = new RadioButton();
			this.Label90 = new Label();
			this.NumericUpDown46 = new EditeurNombre();
			this.Label91 = new Label();
			this.NumericUpDown49 = new EditeurNombre();
			this.Label92 = new Label();
			this.Button219 = new Button();
			this.Button220 = new Button();
			this.Button221 = new Button();
			this.Label93 = new Label();
			this.Label94 = new Label();
			this.Label95 = new Label();
			this.Label96 = new Label();
			this.Label97 = new Label();
			this.Label98 = new Label();
			this.Label99 = new Label();
			this.Label100 = new Label();
			this.Label101 = new Label();
			this.Label102 = new Label();
			this.Label104 = new Label();
			this.Label105 = new Label();
			this.Label106 = new Label();
			this.Label107 = new Label();
			this.Label108 = new Label();
			this.Label109 = new Label();
			this.Label110 = new Label();
			this.Label112 = new Label();
			this.Label113 = new Label();
			this.Label114 = new Label();
			this.Label115 = new Label();
			this.Label116 = new Label();
			this.MenuItem33 = new MenuItem();
			this.MenuItem40 = new MenuItem();
			this.MenuItem41 = new MenuItem();
			this.MenuItem42 = new MenuItem();
			this.MenuItem43 = new MenuItem();
			this.CheckBox3 = new CheckBox();
			this.CheckBox7 = new CheckBox();
			this.Label117 = new Label();
			this.Label50 = new Label();
			this.Label118 = new Label();
			this.Label119 = new Label();
			this.Button222 = new Button();
			this.Button223 = new Button();
			this.MenuItem44 = new MenuItem();
			this.MenuItem45 = new MenuItem();
			this.MenuItem29 = new MenuItem();
			this.MenuItem46 = new MenuItem();
			this.Button481 = new Button();
			this.CheckBox58 = new CheckBox();
			this.Button483 = new Button();
			this.Label306 = new Label();
			this.Label307 = new Label();
			this.GroupBox124 = new GroupBox();
			this.Label308 = new Label();
			this.Label309 = new Label();
			this.Label310 = new Label();
			this.Label311 = new Label();
			this.Label312 = new Label();
			this.Label313 = new Label();
			this.Label314 = new Label();
			this.Label315 = new Label();
			this.Label316 = new Label();
			this.Button482 = new Button();
			this.Button484 = new Button();
			this.Button485 = new Button();
			this.MenuItem59 = new MenuItem();
			this.MenuItem60 = new MenuItem();
			this.MenuItem61 = new MenuItem();
			this.MenuItem62 = new MenuItem();
			this.MenuItem63 = new MenuItem();
			this.MenuItem64 = new MenuItem();
			this.MenuItem65 = new MenuItem();
			this.MenuItem66 = new MenuItem();
			this.MenuItem67 = new MenuItem();
			this.MenuItem68 = new MenuItem();
			this.MenuItem69 = new MenuItem();
			this.MenuItem70 = new MenuItem();
			this.MenuItem71 = new MenuItem();
			this.MenuItem72 = new MenuItem();
			this.MenuItem73 = new MenuItem();
			this.MenuItem74 = new MenuItem();
			this.MenuItem75 = new MenuItem();
			this.MenuItem76 = new MenuItem();
			this.Button486 = new Button();
			this.MenuItem77 = new MenuItem();
			this.MenuItem78 = new MenuItem();
			this.PictureBox90 = new PictureBox();
			this.PictureBox89 = new PictureBox();
			this.RadioButton141 = new RadioButton();
			this.PictureBox91 = new PictureBox();
			this.PictureBox92 = new PictureBox();
			this.MenuItem80 = new MenuItem();
			this.MenuItem79 = new MenuItem();
			this.MenuItem81 = new MenuItem();
			this.MenuItem82 = new MenuItem();
			this.MenuItem47 = new MenuItem();
			this.MenuItem48 = new MenuItem();
			this.MenuItem49 = new MenuItem();
			this.Button224 = new Button();
			this.Button225 = new Button();
			this.Label120 = new Label();
			this.Label121 = new Label();
			this.Button228 = new Button();
			this.Label122 = new Label();
			this.PictureBox69 = new PictureBox();
			this.Label123 = new Label();
			this.GroupBox73 = new GroupBox();
			this.Button229 = new Button();
			this.Button230 = new Button();
			this.Label124 = new Label();
			this.Button231 = new Button();
			this.CheckBox8 = new CheckBox();
			this.CheckBox9 = new CheckBox();
			this.CheckBox10 = new CheckBox();
			this.CheckBox16 = new CheckBox();
			this.CheckBox17 = new CheckBox();
			this.CheckBox18 = new CheckBox();
			this.CheckBox19 = new CheckBox();
			this.Button232 = new Button();
			this.Button233 = new Button();
			this.MenuItem50 = new MenuItem();
			this.Panel33 = new Panel();
			this.NumericUpDown53 = new EditeurNombre();
			this.NumericUpDown54 = new EditeurNombre();
			this.Label125 = new Label();
			this.Label126 = new Label();
			this.Label127 = new Label();
			this.Label128 = new Label();
			this.MenuItem51 = new MenuItem();
			this.MenuItem52 = new MenuItem();
			this.CheckBox20 = new CheckBox();
			this.NumericUpDown55 = new EditeurNombre();
			this.Label129 = new Label();
			this.Button234 = new Button();
			this.RadioButton66 = new RadioButton();
			this.Label130 = new Label();
			this.Button235 = new Button();
			this.Button236 = new Button();
			this.GroupBox58 = new GroupBox();
			this.RadioButton68 = new RadioButton();
			this.GroupBox60 = new GroupBox();
			this.Label131 = new Label();
			this.Label132 = new Label();
			this.Label133 = new Label();
			this.Label134 = new Label();
			this.Label136 = new Label();
			this.Button239 = new Button();
			this.GroupBox62 = new GroupBox();
			this.Label137 = new Label();
			this.Label138 = new Label();
			this.Label139 = new Label();
			this.Label140 = new Label();
			this.Button240 = new Button();
			this.Button241 = new Button();
			this.Button242 = new Button();
			this.GroupBox63 = new GroupBox();
			this.Label141 = new Label();
			this.Label142 = new Label();
			this.GroupBox64 = new GroupBox();
			this.Label143 = new Label();
			this.GroupBox65 = new GroupBox();
			this.Label144 = new Label();
			this.Label145 = new Label();
			this.CheckBox24 = new CheckBox();
			this.CheckBox25 = new CheckBox();
			this.CheckBox26 = new CheckBox();
			this.Button244 = new Button();
			this.Button245 = new Button();
			this.GroupBox75 = new GroupBox();
			this.NumericUpDown67 = new EditeurNombre();
			this.NumericUpDown68 = new EditeurNombre();
			this.NumericUpDown69 = new EditeurNombre();
			this.NumericUpDown70 = new EditeurNombre();
			this.Label146 = new Label();
			this.Label147 = new Label();
			this.Label148 = new Label();
			this.Label149 = new Label();
			this.Label150 = new Label();
			this.Button246 = new Button();
			this.CheckBox27 = new CheckBox();
			this.Label151 = new Label();
			this.Button247 = new Button();
			this.Button248 = new Button();
			this.GroupBox76 = new GroupBox();
			this.PictureBox58 = new PictureBox();
			this.PictureBox70 = new PictureBox();
			this.PictureBox71 = new PictureBox();
			this.PictureBox72 = new PictureBox();
			this.PictureBox73 = new PictureBox();
			this.PictureBox74 = new PictureBox();
			this.PictureBox75 = new PictureBox();
			this.PictureBox76 = new PictureBox();
			this.PictureBox77 = new PictureBox();
			this.PictureBox78 = new PictureBox();
			this.PictureBox79 = new PictureBox();
			this.PictureBox80 = new PictureBox();
			this.RadioButton23 = new RadioButton();
			this.Label39 = new Label();
			this.GroupBox29 = new GroupBox();
			this.Label40 = new Label();
			this.GroupBox30 = new GroupBox();
			this.Label41 = new Label();
			this.Label42 = new Label();
			this.Label43 = new Label();
			this.Label44 = new Label();
			this.GroupBox31 = new GroupBox();
			this.Label45 = new Label();
			this.Label46 = new Label();
			this.Label47 = new Label();
			this.GroupBox32 = new GroupBox();
			this.Label48 = new Label();
			this.GroupBox33 = new GroupBox();
			this.Button137 = new Button();
			this.Button138 = new Button();
			this.Button139 = new Button();
			this.Button136 = new Button();
			this.GroupBox34 = new GroupBox();
			this.MenuItem19 = new MenuItem();
			this.MenuItem21 = new MenuItem();
			this.MenuItem22 = new MenuItem();
			this.MenuItem25 = new MenuItem();
			this.MenuItem26 = new MenuItem();
			this.GroupBox35 = new GroupBox();
			this.MenuItem27 = new MenuItem();
			this.MenuItem28 = new MenuItem();
			this.MenuItem31 = new MenuItem();
			this.Button488 = new Button();
			this.MenuItem85 = new MenuItem();
			this.MenuItem35 = new MenuItem();
			this.MenuItem84 = new MenuItem();
			this.CheckBox61 = new CheckBox();
			this.Panel61 = new Panel();
			this.Button489 = new Button();
			this.GroupBox130 = new GroupBox();
			this.RadioButton163 = new RadioButton();
			this.RadioButton162 = new RadioButton();
			this.RadioButton161 = new RadioButton();
			this.RadioButton160 = new RadioButton();
			this.Label328 = new Label();
			this.Label329 = new Label();
			this.Button490 = new Button();
			this.RadioButton167 = new RadioButton();
			this.MenuItem39 = new MenuItem();
			this.MenuItem86 = new MenuItem();
			this.MenuItem87 = new MenuItem();
			this.MenuItem88 = new MenuItem();
			this.MenuItem89 = new MenuItem();
			this.Button491 = new Button();
			this.MenuItem90 = new MenuItem();
			this.MenuItem91 = new MenuItem();
			this.Button492 = new Button();
			this.Button494 = new Button();
			this.CheckBox62 = new CheckBox();
			this.CheckBox63 = new CheckBox();
			this.MenuItem92 = new MenuItem();
			this.MenuItem93 = new MenuItem();
			this.Label331 = new Label();
			this.Label330 = new Label();
			this.Label292 = new Label();
			this.Label290 = new Label();
			this.Label332 = new Label();
			this.Button456 = new Button();
			this.Panel62 = new Panel();
			this.Label333 = new Label();
			this.Button493 = new Button();
			this.Button495 = new Button();
			this.Button496 = new Button();
			this.Button497 = new Button();
			this.Button498 = new Button();
			this.Label334 = new Label();
			this.Button499 = new Button();
			this.Button457 = new Button();
			this.Button500 = new Button();
			this.Button501 = new Button();
			this.Button502 = new Button();
			this.Button503 = new Button();
			this.Button206 = new Button();
			this.Label35 = new Label();
			this.Button504 = new Button();
			this.Button505 = new Button();
			this.Button506 = new Button();
			this.Button507 = new Button();
			this.RadioButton142 = new RadioButton();
			this.RadioButton144 = new RadioButton();
			this.RadioButton143 = new RadioButton();
			this.GroupBox127 = new GroupBox();
			this.GroupBox77 = new GroupBox();
			this.RadioButton149 = new RadioButton();
			this.RadioButton150 = new RadioButton();
			this.RadioButton151 = new RadioButton();
			this.RadioButton152 = new RadioButton();
			this.RadioButton148 = new RadioButton();
			this.RadioButton147 = new RadioButton();
			this.RadioButton146 = new RadioButton();
			this.RadioButton145 = new RadioButton();
			this.RadioButton53 = new RadioButton();
			this.RadioButton48 = new RadioButton();
			this.RadioButton154 = new RadioButton();
			this.RadioButton153 = new RadioButton();
			this.Label319 = new Label();
			this.Label317 = new Label();
			this.Label322 = new Label();
			this.GroupBox128 = new GroupBox();
			this.GroupBox129 = new GroupBox();
			this.RadioButton157 = new RadioButton();
			this.RadioButton156 = new RadioButton();
			this.RadioButton155 = new RadioButton();
			this.Label323 = new Label();
			this.Label324 = new Label();
			this.Label327 = new Label();
			this.MenuItem83 = new MenuItem();
			this.RadioButton159 = new RadioButton();
			this.RadioButton158 = new RadioButton();
			this.Button468 = new Button();
			this.MenuItem16 = new MenuItem();
			this.Label321 = new Label();
			this.NumericUpDown71 = new EditeurNombre();
			this.NumericUpDown72 = new EditeurNombre();
			this.Label160 = new Label();
			this.ComboBox1 = new ComboBox();
			this.ToolTip1 = new ToolTip(this.components);
			this.Button2 = new Button();
			this.PictureBox2 = new PictureBox();
			this.RadioButton2 = new RadioButton();
			this.Button3 = new Button();
			this.PictureBox3 = new PictureBox();
			this.MenuItem4 = new MenuItem();
			this.Panel4 = new Panel();
			this.PictureBox4 = new PictureBox();
			this.CheckBox5 = new CheckBox();
			this.Panel5 = new Panel();
			this.PictureBox5 = new PictureBox();
			this.Panel6 = new Panel();
			this.PictureBox6 = new PictureBox();
			this.MenuItem7 = new MenuItem();
			this.NumericUpDown7 = new EditeurNombre();
			this.PictureBox7 = new PictureBox();
			this.NumericUpDown8 = new EditeurNombre();
			this.Panel8 = new Panel();
			this.PictureBox8 = new PictureBox();
			this.PrintDocument8 = new System.Drawing.Printing.PrintDocument();
			this.NumericUpDown9 = new EditeurNombre();
			this.Panel9 = new Panel();
			this.PictureBox9 = new PictureBox();
			this.PrintDocument9 = new System.Drawing.Printing.PrintDocument();
			this.RadioButton9 = new RadioButton();
			this.GroupBox10 = new GroupBox();
			this.PictureBox10 = new PictureBox();
			this.GroupBox11 = new GroupBox();
			this.MenuItem11 = new MenuItem();
			this.Panel11 = new Panel();
			this.PictureBox11 = new PictureBox();
			this.GroupBox12 = new GroupBox();
			this.MenuItem12 = new MenuItem();
			this.PictureBox12 = new PictureBox();
			this.PrintDocument12 = new System.Drawing.Printing.PrintDocument();
			this.RadioButton12 = new RadioButton();
			this.Button13 = new Button();
			this.MenuItem13 = new MenuItem();
			this.PictureBox13 = new PictureBox();
			this.RadioButton13 = new RadioButton();
			this.Button14 = new Button();
			this.MenuItem14 = new MenuItem();
			this.PictureBox14 = new PictureBox();
			this.TextBox14 = new TextBox();
			this.Button15 = new Button();
			this.NumericUpDown15 = new EditeurNombre();
			this.PictureBox15 = new PictureBox();
			this.Button16 = new Button();
			this.Button17 = new Button();
			this.NumericUpDown17 = new EditeurNombre();
			this.PictureBox17 = new PictureBox();
			this.RadioButton17 = new RadioButton();
			this.Button18 = new Button();
			this.PictureBox18 = new PictureBox();
			this.RadioButton18 = new RadioButton();
			this.Button19 = new Button();
			this.NumericUpDown19 = new EditeurNombre();
			this.Button20 = new Button();
			this.Label20 = new Label();
			this.NumericUpDown20 = new EditeurNombre();
			this.PictureBox20 = new PictureBox();
			this.Button21 = new Button();
			this.Label21 = new Label();
			this.NumericUpDown21 = new EditeurNombre();
			this.PictureBox21 = new PictureBox();
			this.Button22 = new Button();
			this.Label22 = new Label();
			this.NumericUpDown22 = new EditeurNombre();
			this.PictureBox22 = new PictureBox();
			this.RadioButton22 = new RadioButton();
			this.Button23 = new Button();
			this.Label23 = new Label();
			this.NumericUpDown23 = new EditeurNombre();
			this.PictureBox23 = new PictureBox();
			this.Button24 = new Button();
			this.PictureBox24 = new PictureBox();
			this.Button25 = new Button();
			this.PictureBox25 = new PictureBox();
			this.Button26 = new Button();
			this.PictureBox26 = new PictureBox();
			this.Button27 = new Button();
			this.PictureBox27 = new PictureBox();
			this.Button28 = new Button();
			this.PictureBox28 = new PictureBox();
			this.Button29 = new Button();
			this.PictureBox29 = new PictureBox();
			this.Button30 = new Button();
			this.PictureBox30 = new PictureBox();
			this.Button31 = new Button();
			this.PictureBox31 = new PictureBox();
			this.Button32 = new Button();
			this.PictureBox32 = new PictureBox();
			this.Button33 = new Button();
			this.PictureBox33 = new PictureBox();
			this.Button34 = new Button();
			this.MenuItem34 = new MenuItem();
			this.PictureBox34 = new PictureBox();
			this.Button35 = new Button();
			this.PictureBox35 = new PictureBox();
			this.Button36 = new Button();
			this.Panel36 = new Panel();
			this.PictureBox36 = new PictureBox();
			this.Button37 = new Button();
			this.Button38 = new Button();
			this.Button39 = new Button();
			this.Button40 = new Button();
			this.CheckBox40 = new CheckBox();
			this.Button41 = new Button();
			this.Button42 = new Button();
			this.CheckBox42 = new CheckBox();
			this.Button43 = new Button();
			this.Button44 = new Button();
			this.Button45 = new Button();
			this.Button46 = new Button();
			this.Button47 = new Button();
			this.Button49 = new Button();
			this.Button50 = new Button();
			this.Button51 = new Button();
			this.Button52 = new Button();
			this.Button53 = new Button();
			this.Button54 = new Button();
			this.MenuItem54 = new MenuItem();
			this.RadioButton54 = new RadioButton();
			this.Button55 = new Button();
			this.RadioButton55 = new RadioButton();
			this.Button56 = new Button();
			this.MenuItem56 = new MenuItem();
			this.RadioButton56 = new RadioButton();
			this.Button57 = new Button();
			this.RadioButton57 = new RadioButton();
			this.Button58 = new Button();
			this.Button59 = new Button();
			this.Button60 = new Button();
			this.RadioButton60 = new RadioButton();
			this.Button61 = new Button();
			this.Button62 = new Button();
			this.RadioButton62 = new RadioButton();
			this.Button63 = new Button();
			this.Button64 = new Button();
			this.Button65 = new Button();
			this.Button66 = new Button();
			this.Button68 = new Button();
			this.Button69 = new Button();
			this.Button71 = new Button();
			this.RadioButton71 = new RadioButton();
			this.Button72 = new Button();
			this.RadioButton72 = new RadioButton();
			this.RadioButton73 = new RadioButton();
			this.Button74 = new Button();
			this.Button76 = new Button();
			this.GroupBox78 = new GroupBox();
			this.Button79 = new Button();
			this.Button80 = new Button();
			this.Button81 = new Button();
			this.Button82 = new Button();
			this.Button83 = new Button();
			this.Button84 = new Button();
			this.Button85 = new Button();
			this.Button86 = new Button();
			this.Button87 = new Button();
			this.Button88 = new Button();
			this.Button89 = new Button();
			this.Button90 = new Button();
			this.Button91 = new Button();
			this.Button92 = new Button();
			this.Button94 = new Button();
			this.Button95 = new Button();
			this.Button96 = new Button();
			this.Button97 = new Button();
			this.Button98 = new Button();
			this.Button99 = new Button();
			this.Button100 = new Button();
			this.Button101 = new Button();
			this.Button102 = new Button();
			this.Button103 = new Button();
			this.Button104 = new Button();
			this.Button106 = new Button();
			this.Button107 = new Button();
			this.Button108 = new Button();
			this.Button109 = new Button();
			this.Button113 = new Button();
			this.Button114 = new Button();
			this.Button124 = new Button();
			this.Button125 = new Button();
			this.Label153 = new Label();
			this.Label155 = new Label();
			this.Label156 = new Label();
			this.Label158 = new Label();
			this.Label159 = new Label();
			this.Button250 = new Button();
			this.Button251 = new Button();
			this.Button252 = new Button();
			this.Button253 = new Button();
			this.Button254 = new Button();
			this.Button255 = new Button();
			this.Button256 = new Button();
			this.Button257 = new Button();
			this.Button258 = new Button();
			this.Button259 = new Button();
			this.Button260 = new Button();
			this.Button261 = new Button();
			this.Button262 = new Button();
			this.Panel44.SuspendLayout();
			this.GroupBox96.SuspendLayout();
			this.Panel45.SuspendLayout();
			this.GroupBox97.SuspendLayout();
			this.GroupBox98.SuspendLayout();
			this.GroupBox99.SuspendLayout();
			this.GroupBox100.SuspendLayout();
			this.Panel46.SuspendLayout();
			this.Panel47.SuspendLayout();
			this.Panel48.SuspendLayout();
			this.GroupBox101.SuspendLayout();
			this.GroupBox102.SuspendLayout();
			this.GroupBox103.SuspendLayout();
			this.GroupBox104.SuspendLayout();
			this.Panel49.SuspendLayout();
			this.Panel50.SuspendLayout();
			this.Panel51.SuspendLayout();
			this.Panel60.SuspendLayout();
			this.GroupBox125.SuspendLayout();
			this.GroupBox126.SuspendLayout();
			this.Panel35.SuspendLayout();
			this.Panel54.SuspendLayout();
			this.Panel55.SuspendLayout();
			this.GroupBox108.SuspendLayout();
			this.GroupBox109.SuspendLayout();
			this.Panel56.SuspendLayout();
			this.GroupBox110.SuspendLayout();
			this.GroupBox120.SuspendLayout();
			this.GroupBox121.SuspendLayout();
			this.GroupBox122.SuspendLayout();
			this.GroupBox123.SuspendLayout();
			this.Panel59.SuspendLayout();
			this.Panel1.SuspendLayout();
			this.GroupBox36.SuspendLayout();
			this.Panel19.SuspendLayout();
			this.Panel20.SuspendLayout();
			this.GroupBox37.SuspendLayout();
			this.GroupBox38.SuspendLayout();
			this.GroupBox39.SuspendLayout();
			this.GroupBox40.SuspendLayout();
			this.GroupBox43.SuspendLayout();
			this.Panel21.SuspendLayout();
			this.GroupBox44.SuspendLayout();
			this.GroupBox59.SuspendLayout();
			this.Panel14.SuspendLayout();
			this.GroupBox131.SuspendLayout();
			this.GroupBox133.SuspendLayout();
			this.GroupBox132.SuspendLayout();
			this.GroupBox135.SuspendLayout();
			this.GroupBox134.SuspendLayout();
			this.GroupBox136.SuspendLayout();
			this.GroupBox137.SuspendLayout();
			this.GroupBox138.SuspendLayout();
			this.GroupBox81.SuspendLayout();
			this.GroupBox82.SuspendLayout();
			this.GroupBox83.SuspendLayout();
			this.GroupBox84.SuspendLayout();
			this.GroupBox86.SuspendLayout();
			this.GroupBox85.SuspendLayout();
			this.GroupBox87.SuspendLayout();
			this.Panel37.SuspendLayout();
			this.GroupBox140.SuspendLayout();
			this.GroupBox1.SuspendLayout();
			this.GroupBox2.SuspendLayout();
			this.GroupBox3.SuspendLayout();
			this.GroupBox4.SuspendLayout();
			this.GroupBox6.SuspendLayout();
			this.GroupBox7.SuspendLayout();
			this.Panel2.SuspendLayout();
			this.Panel3.SuspendLayout();
			this.Panel10.SuspendLayout();
			this.Panel7.SuspendLayout();
			this.GroupBox72.SuspendLayout();
			this.Panel38.SuspendLayout();
			this.GroupBox88.SuspendLayout();
			this.GroupBox89.SuspendLayout();
			this.GroupBox90.SuspendLayout();
			this.GroupBox91.SuspendLayout();
			this.Panel39.SuspendLayout();
			this.Panel40.SuspendLayout();
			this.Panel41.SuspendLayout();
			this.GroupBox45.SuspendLayout();
			this.GroupBox46.SuspendLayout();
			this.GroupBox47.SuspendLayout();
			this.GroupBox42.SuspendLayout();
			this.Panel22.SuspendLayout();
			this.Panel24.SuspendLayout();
			this.GroupBox48.SuspendLayout();
			this.GroupBox49.SuspendLayout();
			this.GroupBox50.SuspendLayout();
			this.Panel12.SuspendLayout();
			this.GroupBox24.SuspendLayout();
			this.GroupBox25.SuspendLayout();
			this.Panel13.SuspendLayout();
			this.Panel15.SuspendLayout();
			this.Panel43.SuspendLayout();
			this.Panel16.SuspendLayout();
			this.Panel17.SuspendLayout();
			this.Panel18.SuspendLayout();
			this.Panel34.SuspendLayout();
			this.GroupBox61.SuspendLayout();
			this.GroupBox92.SuspendLayout();
			this.GroupBox93.SuspendLayout();
			this.Panel42.SuspendLayout();
			this.GroupBox94.SuspendLayout();
			this.GroupBox95.SuspendLayout();
			this.GroupBox51.SuspendLayout();
			this.Panel25.SuspendLayout();
			this.GroupBox52.SuspendLayout();
			this.GroupBox53.SuspendLayout();
			this.GroupBox54.SuspendLayout();
			this.Panel26.SuspendLayout();
			this.GroupBox55.SuspendLayout();
			this.Panel27.SuspendLayout();
			this.GroupBox56.SuspendLayout();
			this.GroupBox57.SuspendLayout();
			this.GroupBox74.SuspendLayout();
			this.GroupBox105.SuspendLayout();
			this.GroupBox106.SuspendLayout();
			this.Panel52.SuspendLayout();
			this.GroupBox107.SuspendLayout();
			this.Panel53.SuspendLayout();
			this.Panel28.SuspendLayout();
			this.Panel29.SuspendLayout();
			this.GroupBox66.SuspendLayout();
			this.GroupBox67.SuspendLayout();
			this.GroupBox68.SuspendLayout();
			this.Panel30.SuspendLayout();
			this.Panel31.SuspendLayout();
			this.GroupBox69.SuspendLayout();
			this.Panel57.SuspendLayout();
			this.GroupBox111.SuspendLayout();
			this.GroupBox112.SuspendLayout();
			this.GroupBox113.SuspendLayout();
			this.GroupBox114.SuspendLayout();
			this.GroupBox115.SuspendLayout();
			this.GroupBox116.SuspendLayout();
			this.GroupBox117.SuspendLayout();
			this.GroupBox118.SuspendLayout();
			this.Panel58.SuspendLayout();
			this.GroupBox119.SuspendLayout();
			this.Panel32.SuspendLayout();
			this.GroupBox70.SuspendLayout();
			this.GroupBox71.SuspendLayout();
			this.GroupBox124.SuspendLayout();
			this.GroupBox73.SuspendLayout();
			this.Panel33.SuspendLayout();
			this.GroupBox58.SuspendLayout();
			this.GroupBox60.SuspendLayout();
			this.GroupBox62.SuspendLayout();
			this.GroupBox63.SuspendLayout();
			this.GroupBox64.SuspendLayout();
			this.GroupBox65.SuspendLayout();
			this.GroupBox75.SuspendLayout();
			this.GroupBox76.SuspendLayout();
			this.GroupBox29.SuspendLayout();
			this.GroupBox30.SuspendLayout();
			this.GroupBox31.SuspendLayout();
			this.GroupBox32.SuspendLayout();
			this.GroupBox33.SuspendLayout();
			this.GroupBox34.SuspendLayout();
			this.GroupBox35.SuspendLayout();
			this.Panel61.SuspendLayout();
			this.GroupBox130.SuspendLayout();
			this.Panel62.SuspendLayout();
			this.GroupBox127.SuspendLayout();
			this.GroupBox77.SuspendLayout();
			this.GroupBox128.SuspendLayout();
			this.GroupBox129.SuspendLayout();
			this.Panel4.SuspendLayout();
			this.Panel5.SuspendLayout();
			this.Panel6.SuspendLayout();
			this.Panel8.SuspendLayout();
			this.Panel9.SuspendLayout();
			this.GroupBox10.SuspendLayout();
			this.GroupBox11.SuspendLayout();
			this.Panel11.SuspendLayout();
			this.GroupBox12.SuspendLayout();
			this.Panel36.SuspendLayout();
			this.GroupBox78.SuspendLayout();
			this.SuspendLayout();
			//
			//PictureBox1
			//
			this.PictureBox1.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
			this.PictureBox1.BackColor = Color.Transparent;
			this.PictureBox1.Cursor = Cursors.Default;
			this.PictureBox1.ForeColor = SystemColors.ControlText;
			this.PictureBox1.Location = new Point(104, 64);
			this.PictureBox1.Name = "PictureBox1";
			this.PictureBox1.Size = new Size(1030, 878);
			this.PictureBox1.SizeMode = PictureBoxSizeMode.AutoSize;
			this.PictureBox1.TabIndex = 0;
			this.PictureBox1.TabStop = false;
			//
			//Button305
			//
			this.Button305.Location = new Point(8, 8);
			this.Button305.Name = "Button305";
			this.Button305.Size = new Size(235, 23);
			this.Button305.TabIndex = 0;
			this.Button305.Text = "NOEUD SUPPORT à CREER ou MODIFIER";
			//
			//Panel44
			//
			this.Panel44.Controls.Add(this.Label225);
			this.Panel44.Controls.Add(this.Button308);
			this.Panel44.Controls.Add(this.Button309);
			this.Panel44.Controls.Add(this.Button310);
			this.Panel44.Controls.Add(this.Button311);
			this.Panel44.Controls.Add(this.Label226);
			this.Panel44.Controls.Add(this.NumericUpDown94);
			this.Panel44.Controls.Add(this.Button306);
			this.Panel44.Controls.Add(this.CheckBox47);
			this.Panel44.Controls.Add(this.CheckBox48);
			this.Panel44.BorderStyle = BorderStyle.FixedSingle;
			this.Panel44.Location = new Point(104, 64);
			this.Panel44.Name = "Panel44";
			this.Panel44.Size = new Size(633, 66);
			this.Panel44.TabIndex = 1;
			this.Panel44.Visible = false;
			//
			//Label225
			//
			this.Label225.Location = new Point(8, 8);
			this.Label225.Name = "Label225";
			this.Label225.Size = new Size(54, 16);
			this.Label225.TabIndex = 0;
			this.Label225.Text = "";
			//
			//Button308
			//
			this.Button308.Location = new Point(66, 8);
			this.Button308.Name = "Button308";
			this.Button308.Size = new Size(167, 23);
			this.Button308.TabIndex = 1;
			this.Button308.Text = "Profils / Calculs ISICAL";
			//
			//Button309
			//
			this.Button309.Location = new Point(237, 8);
			this.Button309.Name = "Button309";
			this.Button309.Size = new Size(192, 23);
			this.Button309.TabIndex = 2;
			this.Button309.Text = "BARRE à ENCASTRER au 2 BOUTS";
			//
			//Button310
			//
			this.Button310.Location = new Point(433, 8);
			this.Button310.Name = "Button310";
			this.Button310.Size = new Size(192, 23);
			this.Button310.TabIndex = 3;
			this.Button310.Text = "BARRE à ARTICULER au 2 BOUTS";
			//
			//Button311
			//
			this.Button311.Location = new Point(8, 35);
			this.Button311.Name = "Button311";
			this.Button311.Size = new Size(205, 23);
			this.Button311.TabIndex = 4;
			this.Button311.Text = "BARRE à ARTICULER ou ENCASTRER";
			//
			//Label226
			//
			this.Label226.Location = new Point(217, 35);
			this.Label226.Name = "Label226";
			this.Label226.Size = new Size(54, 16);
			this.Label226.TabIndex = 5;
			this.Label226.Text = "Echelle";
			//
			//NumericUpDown94
			//
			this.NumericUpDown94.DecimalPlaces = 2;
			this.NumericUpDown94.Location = new Point(275, 35);
			this.NumericUpDown94.Maximum = 1000000000;
			this.NumericUpDown94.Minimum = -1000000000;
			this.NumericUpDown94.Name = "NumericUpDown94";
			this.NumericUpDown94.Size = new Size(80, 20);
			this.NumericUpDown94.TabIndex = 6;
			//
			//TextBox17
			//
			this.TextBox17.Location = new Point(8, 8);
			this.TextBox17.Name = "TextBox17";
			this.TextBox17.Size = new Size(100, 20);
			this.TextBox17.TabIndex = 0;
			//
			//Label227
			//
			this.Label227.Location = new Point(112, 8);
			this.Label227.Name = "Label227";
			this.Label227.Size = new Size(54, 16);
			this.Label227.TabIndex = 1;
			this.Label227.Text = "Nom";
			//
			//Label228
			//
			this.Label228.Location = new Point(247, 8);
			this.Label228.Name = "Label228";
			this.Label228.Size = new Size(75, 16);
			this.Label228.TabIndex = 1;
			this.Label228.Text = "Calcul N°";
			//
			//TextBox18
			//
			this.TextBox18.Location = new Point(326, 8);
			this.TextBox18.Name = "TextBox18";
			this.TextBox18.Size = new Size(100, 20);
			this.TextBox18.TabIndex = 2;
			//
			//Button306
			//
			this.Button306.Location = new Point(359, 35);
			this.Button306.Name = "Button306";
			this.Button306.Size = new Size(72, 23);
			this.Button306.TabIndex = 7;
			this.Button306.Text = "Numéros";
			//
			//Label229
			//
			this.Label229.Location = new Point(430, 8);
			this.Label229.Name = "Label229";
			this.Label229.Size = new Size(85, 16);
			this.Label229.TabIndex = 3;
			this.Label229.Text = "RDM classique";
			//
			//Button307
			//
			this.Button307.Location = new Point(8, 8);
			this.Button307.Name = "Button307";
			this.Button307.Size = new Size(64, 23);
			this.Button307.TabIndex = 0;
			this.Button307.Text = "Noeud";
			//
			//Button312
			//
			this.Button312.Location = new Point(76, 8);
			this.Button312.Name = "Button312";
			this.Button312.Size = new Size(64, 23);
			this.Button312.TabIndex = 1;
			this.Button312.Text = "Barre";
			//
			//Button314
			//
			this.Button314.Location = new Point(144, 8);
			this.Button314.Name = "Button314";
			this.Button314.Size = new Size(66, 23);
			this.Button314.TabIndex = 2;
			this.Button314.Text = "Accepter";
			//
			//CheckBox47
			//
			this.CheckBox47.Location = new Point(435, 35);
			this.CheckBox47.Name = "CheckBox47";
			this.CheckBox47.Size = new Size(89, 20);
			this.CheckBox47.TabIndex = 8;
			this.CheckBox47.Text = "Tout le DXF";
			//
			//CheckBox48
			//
			this.CheckBox48.Location = new Point(528, 35);
			this.CheckBox48.Name = "CheckBox48";
			this.CheckBox48.Size = new Size(89, 20);
			this.CheckBox48.TabIndex = 9;
			this.CheckBox48.Text = "CheckBox48";
			this.CheckBox48.Visible = false;
			//
			//Button315
			//
			this.Button315.Location = new Point(8, 8);
			this.Button315.Name = "Button315";
			this.Button315.Size = new Size(64, 23);
			this.Button315.TabIndex = 0;
			this.Button315.Text = "ISICAL";
			//
			//Label167
			//
			this.Label167.Location = new Point(8, 36);
			this.Label167.Name = "Label167";
			this.Label167.Size = new Size(664, 16);
			this.Label167.TabIndex = 1;
			this.Label167.Text = "N°";
			//
			//Button316
			//
			this.Button316.Location = new Point(8, 8);
			this.Button316.Name = "Button316";
			this.Button316.Size = new Size(91, 23);
			this.Button316.TabIndex = 0;
			this.Button316.Text = "Combinaisons";
			//
			//Button317
			//
			this.Button317.Location = new Point(103, 8);
			this.Button317.Name = "Button317";
			this.Button317.Size = new Size(123, 23);
			this.Button317.TabIndex = 1;
			this.Button317.Text = "Combinaisons CM66";
			//
			//Button319
			//
			this.Button319.Location = new Point(8, 35);
			this.Button319.Name = "Button319";
			this.Button319.Size = new Size(148, 23);
			this.Button319.TabIndex = 2;
			this.Button319.Text = "Combinaisons Eurocode";
			//
			//RichTextBox3
			//
			this.RichTextBox3.Location = new Point(8, 20);
			this.RichTextBox3.Name = "RichTextBox3";
			this.RichTextBox3.Size = new Size(224, 110);
			this.RichTextBox3.TabIndex = 0;
			//
			//GroupBox96
			//
			this.GroupBox96.Controls.Add(this.RichTextBox3);
			this.GroupBox96.Controls.Add(this.Label168);
			this.GroupBox96.Controls.Add(this.NumericUpDown95);
			this.GroupBox96.Controls.Add(this.NumericUpDown96);
			this.GroupBox96.Controls.Add(this.Label170);
			this.GroupBox96.Controls.Add(this.Button318);
			this.GroupBox96.Controls.Add(this.Button320);
			this.GroupBox96.Controls.Add(this.Label230);
			this.GroupBox96.Controls.Add(this.Button324);
			this.GroupBox96.Controls.Add(this.Label304);
			this.GroupBox96.Location = new Point(4, 140);
			this.GroupBox96.Name = "GroupBox96";
			this.GroupBox96.Size = new Size(240, 300);
			this.GroupBox96.TabIndex = 3;
			this.GroupBox96.Text = "Combinaisons manuelles";
			this.GroupBox96.Visible = false;
			//
			//Label168
			//
			this.Label168.Location = new Point(8, 134);
			this.Label168.Name = "Label168";
			this.Label168.Size = new Size(54, 16);
			this.Label168.TabIndex = 1;
			this.Label168.Text = "Cas N°";
			//
			//NumericUpDown95
			//
			this.NumericUpDown95.DecimalPlaces = 2;
			this.NumericUpDown95.Location = new Point(66, 134);
			this.NumericUpDown95.Maximum = 1000000000;
			this.NumericUpDown95.Minimum = -1000000000;
			this.NumericUpDown95.Name = "NumericUpDown95";
			this.NumericUpDown95.Size = new Size(80, 20);
			this.NumericUpDown95.TabIndex = 2;
			//
			//NumericUpDown96
			//
			this.NumericUpDown96.DecimalPlaces = 2;
			this.NumericUpDown96.Location = new Point(150, 134);
			this.NumericUpDown96.Maximum = 1000000000;
			this.NumericUpDown96.Minimum = -1000000000;
			this.NumericUpDown96.Name = "NumericUpDown96";
			this.NumericUpDown96.Size = new Size(80, 20);
			this.NumericUpDown96.TabIndex = 3;
			//
			//Label170
			//
			this.Label170.Location = new Point(8, 158);
			this.Label170.Name = "Label170";
			this.Label170.Size = new Size(54, 16);
			this.Label170.TabIndex = 4;
			this.Label170.Text = "";
			//
			//Button318
			//
			this.Button318.Location = new Point(8, 178);
			this.Button318.Name = "Button318";
			this.Button318.Size = new Size(148, 23);
			this.Button318.TabIndex = 5;
			this.Button318.Text = "Combinaison suivante";
			//
			//Button320
			//
			this.Button320.Location = new Point(160, 178);
			this.Button320.Name = "Button320";
			this.Button320.Size = new Size(64, 23);
			this.Button320.TabIndex = 6;
			this.Button320.Text = "ISICAL";
			//
			//Label230
			//
			this.Label230.Location = new Point(8, 205);
			this.Label230.Name = "Label230";
			this.Label230.Size = new Size(160, 16);
			this.Label230.TabIndex = 7;
			//
			//Button321
			//
			this.Button321.Location = new Point(502, 247);
			this.Button321.Name = "Button321";
			this.Button321.Size = new Size(104, 23);
			this.Button321.TabIndex = 8;
			this.Button321.Text = "Cas de charges";
			//
			//Button323
			//
			this.Button323.Location = new Point(502, 220);
			this.Button323.Name = "Button323";
			this.Button323.Size = new Size(129, 23);
			this.Button323.TabIndex = 9;
			this.Button323.Text = "Couleurs par ratio";
			//
			//Button324
			//
			this.Button324.Location = new Point(116, 225);
			this.Button324.Name = "Button324";
			this.Button324.Size = new Size(72, 23);
			this.Button324.TabIndex = 10;
			this.Button324.Text = "Aperçu";
			//
			//Panel45
			//
			this.Panel45.Controls.Add(this.Label231);
			this.Panel45.Controls.Add(this.Label232);
			this.Panel45.Controls.Add(this.GroupBox97);
			this.Panel45.Controls.Add(this.Button327);
			this.Panel45.Controls.Add(this.Button325);
			this.Panel45.Controls.Add(this.GroupBox98);
			this.Panel45.Controls.Add(this.Label234);
			this.Panel45.Controls.Add(this.GroupBox99);
			this.Panel45.Controls.Add(this.GroupBox100);
			this.Panel45.BorderStyle = BorderStyle.FixedSingle;
			this.Panel45.Location = new Point(104, 64);
			this.Panel45.Name = "Panel45";
			this.Panel45.Size = new Size(678, 195);
			this.Panel45.TabIndex = 2;
			this.Panel45.Visible = false;
			//
			//Label231
			//
			this.Label231.Location = new Point(8, 8);
			this.Label231.Name = "Label231";
			this.Label231.Size = new Size(54, 16);
			this.Label231.TabIndex = 0;
			this.Label231.Text = "";
			//
			//Label232
			//
			this.Label232.Location = new Point(66, 8);
			this.Label232.Name = "Label232";
			this.Label232.Size = new Size(54, 16);
			this.Label232.TabIndex = 1;
			this.Label232.Text = "";
			//
			//GroupBox97
			//
			this.GroupBox97.Controls.Add(this.RadioButton112);
			this.GroupBox97.Controls.Add(this.RadioButton113);
			this.GroupBox97.Controls.Add(this.NumericUpDown97);
			this.GroupBox97.Location = new Point(124, 8);
			this.GroupBox97.Name = "GroupBox97";
			this.GroupBox97.Size = new Size(332, 75);
			this.GroupBox97.TabIndex = 2;
			this.GroupBox97.Text = "Déplacements (mm)";
			//
			//Button327
			//
			this.Button327.Location = new Point(460, 14);
			this.Button327.Name = "Button327";
			this.Button327.Size = new Size(104, 23);
			this.Button327.TabIndex = 0;
			this.Button327.Text = "Imprimer";
			//
			//Button325
			//
			this.Button325.Location = new Point(460, 41);
			this.Button325.Name = "Button325";
			this.Button325.Size = new Size(104, 23);
			this.Button325.TabIndex = 1;
			this.Button325.Text = "Retour";
			//
			//RadioButton112
			//
			this.RadioButton112.Location = new Point(8, 47);
			this.RadioButton112.Name = "RadioButton112";
			this.RadioButton112.Size = new Size(114, 20);
			this.RadioButton112.TabIndex = 2;
			this.RadioButton112.Text = "Tous";
			//
			//RadioButton113
			//
			this.RadioButton113.Location = new Point(126, 47);
			this.RadioButton113.Name = "RadioButton113";
			this.RadioButton113.Size = new Size(114, 20);
			this.RadioButton113.TabIndex = 3;
			this.RadioButton113.Text = "Supérieurs à";
			//
			//NumericUpDown97
			//
			this.NumericUpDown97.DecimalPlaces = 2;
			this.NumericUpDown97.Location = new Point(244, 47);
			this.NumericUpDown97.Maximum = 1000000000;
			this.NumericUpDown97.Minimum = -1000000000;
			this.NumericUpDown97.Name = "NumericUpDown97";
			this.NumericUpDown97.Size = new Size(80, 20);
			this.NumericUpDown97.TabIndex = 4;
			//
			//GroupBox98
			//
			this.GroupBox98.Controls.Add(this.RadioButton114);
			this.GroupBox98.Controls.Add(this.RadioButton115);
			this.GroupBox98.Controls.Add(this.Label233);
			this.GroupBox98.Location = new Point(8, 87);
			this.GroupBox98.Name = "GroupBox98";
			this.GroupBox98.Size = new Size(306, 48);
			this.GroupBox98.TabIndex = 3;
			this.GroupBox98.Text = "Contraintes";
			//
			//NumericUpDown98
			//
			this.NumericUpDown98.DecimalPlaces = 2;
			this.NumericUpDown98.Location = new Point(519, 8);
			this.NumericUpDown98.Maximum = 1000000000;
			this.NumericUpDown98.Minimum = -1000000000;
			this.NumericUpDown98.Name = "NumericUpDown98";
			this.NumericUpDown98.Size = new Size(80, 20);
			this.NumericUpDown98.TabIndex = 4;
			//
			//RadioButton114
			//
			this.RadioButton114.Location = new Point(8, 20);
			this.RadioButton114.Name = "RadioButton114";
			this.RadioButton114.Size = new Size(114, 20);
			this.RadioButton114.TabIndex = 0;
			this.RadioButton114.Text = "Supérieures à";
			//
			//RadioButton115
			//
			this.RadioButton115.Location = new Point(126, 20);
			this.RadioButton115.Name = "RadioButton115";
			this.RadioButton115.Size = new Size(114, 20);
			this.RadioButton115.TabIndex = 1;
			this.RadioButton115.Text = "Toutes";
			//
			//Label233
			//
			this.Label233.Location = new Point(244, 20);
			this.Label233.Name = "Label233";
			this.Label233.Size = new Size(54, 16);
			this.Label233.TabIndex = 2;
			this.Label233.Text = "";
			//
			//Label234
			//
			this.Label234.Location = new Point(318, 87);
			this.Label234.Name = "Label234";
			this.Label234.Size = new Size(186, 16);
			this.Label234.TabIndex = 4;
			this.Label234.Text = "Eurocode : filtre de 0 à 100%";
			//
			//GroupBox99
			//
			this.GroupBox99.Controls.Add(this.RadioButton116);
			this.GroupBox99.Controls.Add(this.RadioButton118);
			this.GroupBox99.Controls.Add(this.RadioButton117);
			this.GroupBox99.Location = new Point(8, 139);
			this.GroupBox99.Name = "GroupBox99";
			this.GroupBox99.Size = new Size(410, 48);
			this.GroupBox99.TabIndex = 5;
			this.GroupBox99.Text = "Listing";
			//
			//RadioButton116
			//
			this.RadioButton116.Location = new Point(8, 20);
			this.RadioButton116.Name = "RadioButton116";
			this.RadioButton116.Size = new Size(130, 20);
			this.RadioButton116.TabIndex = 0;
			this.RadioButton116.Text = "Hypothèses seules";
			//
			//RadioButton117
			//
			this.RadioButton117.Location = new Point(276, 20);
			this.RadioButton117.Name = "RadioButton117";
			this.RadioButton117.Size = new Size(126, 20);
			this.RadioButton117.TabIndex = 2;
			this.RadioButton117.Text = "Tous les résultats";
			//
			//RadioButton118
			//
			this.RadioButton118.Location = new Point(142, 20);
			this.RadioButton118.Name = "RadioButton118";
			this.RadioButton118.Size = new Size(130, 20);
			this.RadioButton118.TabIndex = 1;
			this.RadioButton118.Text = "Résultats filtrés";
			//
			//GroupBox100
			//
			this.GroupBox100.Controls.Add(this.RadioButton119);
			this.GroupBox100.Controls.Add(this.RadioButton120);
			this.GroupBox100.Location = new Point(422, 139);
			this.GroupBox100.Name = "GroupBox100";
			this.GroupBox100.Size = new Size(248, 48);
			this.GroupBox100.TabIndex = 7;
			this.GroupBox100.Text = "Impression";
			//
			//RadioButton119
			//
			this.RadioButton119.Location = new Point(8, 20);
			this.RadioButton119.Name = "RadioButton119";
			this.RadioButton119.Size = new Size(114, 20);
			this.RadioButton119.TabIndex = 0;
			this.RadioButton119.Text = "Aperçu";
			//
			//RadioButton120
			//
			this.RadioButton120.Location = new Point(126, 20);
			this.RadioButton120.Name = "RadioButton120";
			this.RadioButton120.Size = new Size(114, 20);
			this.RadioButton120.TabIndex = 1;
			this.RadioButton120.Text = "Imprimer";
			//
			//Button322
			//
			this.Button322.Location = new Point(603, 8);
			this.Button322.Name = "Button322";
			this.Button322.Size = new Size(72, 23);
			this.Button322.TabIndex = 5;
			this.Button322.Text = "2D / 3D";
			//
			//Button326
			//
			this.Button326.Location = new Point(8, 35);
			this.Button326.Name = "Button326";
			this.Button326.Size = new Size(104, 23);
			this.Button326.TabIndex = 6;
			this.Button326.Text = "Glisser noeud";
			//
			//Button328
			//
			this.Button328.Location = new Point(116, 35);
			this.Button328.Name = "Button328";
			this.Button328.Size = new Size(230, 23);
			this.Button328.TabIndex = 7;
			this.Button328.Text = "BARRE où il faut RAJOUTER un NOEUD";
			//
			//Button329
			//
			this.Button329.Location = new Point(350, 35);
			this.Button329.Name = "Button329";
			this.Button329.Size = new Size(104, 23);
			this.Button329.TabIndex = 8;
			this.Button329.Text = "Déplacer noeuds";
			//
			//Button330
			//
			this.Button330.Location = new Point(458, 35);
			this.Button330.Name = "Button330";
			this.Button330.Size = new Size(192, 23);
			this.Button330.TabIndex = 9;
			this.Button330.Text = "DEBUT d'une BARRE à rajouter";
			//
			//Button331
			//
			this.Button331.Location = new Point(8, 62);
			this.Button331.Name = "Button331";
			this.Button331.Size = new Size(110, 23);
			this.Button331.TabIndex = 10;
			this.Button331.Text = "BARRE à ENLEVER";
			//
			//Button332
			//
			this.Button332.Location = new Point(122, 62);
			this.Button332.Name = "Button332";
			this.Button332.Size = new Size(167, 23);
			this.Button332.TabIndex = 11;
			this.Button332.Text = "BARRES de Croix St André";
			//
			//Panel46
			//
			this.Panel46.Controls.Add(this.Label235);
			this.Panel46.Controls.Add(this.Label236);
			this.Panel46.Controls.Add(this.Button333);
			this.Panel46.Controls.Add(this.Button334);
			this.Panel46.Controls.Add(this.Button335);
			this.Panel46.Controls.Add(this.Button336);
			this.Panel46.Controls.Add(this.Button337);
			this.Panel46.BorderStyle = BorderStyle.FixedSingle;
			this.Panel46.Location = new Point(104, 64);
			this.Panel46.Name = "Panel46";
			this.Panel46.Size = new Size(606, 39);
			this.Panel46.TabIndex = 3;
			this.Panel46.Visible = false;
			//
			//Label235
			//
			this.Label235.Location = new Point(8, 8);
			this.Label235.Name = "Label235";
			this.Label235.Size = new Size(54, 16);
			this.Label235.TabIndex = 0;
			this.Label235.Text = "";
			//
			//Label236
			//
			this.Label236.Location = new Point(66, 8);
			this.Label236.Name = "Label236";
			this.Label236.Size = new Size(54, 16);
			this.Label236.TabIndex = 1;
			this.Label236.Text = "";
			//
			//Button333
			//
			this.Button333.Location = new Point(124, 8);
			this.Button333.Name = "Button333";
			this.Button333.Size = new Size(64, 23);
			this.Button333.TabIndex = 2;
			this.Button333.Text = "Charges";
			//
			//Button334
			//
			this.Button334.Location = new Point(192, 8);
			this.Button334.Name = "Button334";
			this.Button334.Size = new Size(148, 23);
			this.Button334.TabIndex = 3;
			this.Button334.Text = "Catégories de charges";
			//
			//Button335
			//
			this.Button335.Location = new Point(344, 8);
			this.Button335.Name = "Button335";
			this.Button335.Size = new Size(116, 23);
			this.Button335.TabIndex = 4;
			this.Button335.Text = "Charges Eurocode";
			//
			//Button336
			//
			this.Button336.Location = new Point(464, 8);
			this.Button336.Name = "Button336";
			this.Button336.Size = new Size(64, 23);
			this.Button336.TabIndex = 5;
			this.Button336.Text = "ISICAL";
			//
			//Button337
			//
			this.Button337.Location = new Point(532, 8);
			this.Button337.Name = "Button337";
			this.Button337.Size = new Size(66, 23);
			this.Button337.TabIndex = 6;
			this.Button337.Text = "Cotation";
			//
			//Panel47
			//
			this.Panel47.Controls.Add(this.Button340);
			this.Panel47.Controls.Add(this.Label237);
			this.Panel47.Controls.Add(this.Button338);
			this.Panel47.Controls.Add(this.Label238);
			this.Panel47.Controls.Add(this.GroupBox101);
			this.Panel47.Controls.Add(this.GroupBox102);
			this.Panel47.Controls.Add(this.GroupBox103);
			this.Panel47.Controls.Add(this.GroupBox115);
			this.Panel47.Controls.Add(this.GroupBox116);
			this.Panel47.Controls.Add(this.GroupBox117);
			this.Panel47.Controls.Add(this.GroupBox118);
			this.Panel47.Controls.Add(this.GroupBox22);
			this.Panel47.Controls.Add(this.GroupBox123);
			this.Panel47.BorderStyle = BorderStyle.FixedSingle;
			this.Panel47.Location = new Point(104, 64);
			this.Panel47.Name = "Panel47";
			this.Panel47.Size = new Size(697, 484);
			this.Panel47.TabIndex = 4;
			this.Panel47.Visible = false;
			//
			//Label237
			//
			this.Label237.Location = new Point(8, 8);
			this.Label237.Name = "Label237";
			this.Label237.Size = new Size(54, 16);
			this.Label237.TabIndex = 0;
			this.Label237.Text = "";
			//
			//Button338
			//
			this.Button338.Location = new Point(66, 8);
			this.Button338.Name = "Button338";
			this.Button338.Size = new Size(142, 23);
			this.Button338.TabIndex = 1;
			this.Button338.Text = "Charges neige / vent";
			//
			//Label238
			//
			this.Label238.Location = new Point(212, 8);
			this.Label238.Name = "Label238";
			this.Label238.Size = new Size(54, 16);
			this.Label238.TabIndex = 2;
			this.Label238.Text = "";
			//
			//Panel48
			//
			this.Panel48.Controls.Add(this.Label239);
			this.Panel48.Controls.Add(this.Button339);
			this.Panel48.Controls.Add(this.Label240);
			this.Panel48.Controls.Add(this.Button348);
			this.Panel48.Controls.Add(this.Button349);
			this.Panel48.Controls.Add(this.GroupBox104);
			this.Panel48.Controls.Add(this.Label301);
			this.Panel48.BorderStyle = BorderStyle.FixedSingle;
			this.Panel48.Location = new Point(104, 64);
			this.Panel48.Name = "Panel48";
			this.Panel48.Size = new Size(584, 91);
			this.Panel48.TabIndex = 5;
			this.Panel48.Visible = false;
			//
			//Label239
			//
			this.Label239.Location = new Point(8, 8);
			this.Label239.Name = "Label239";
			this.Label239.Size = new Size(54, 16);
			this.Label239.TabIndex = 0;
			this.Label239.Text = "";
			//
			//Button339
			//
			this.Button339.Location = new Point(66, 8);
			this.Button339.Name = "Button339";
			this.Button339.Size = new Size(170, 23);
			this.Button339.TabIndex = 1;
			this.Button339.Text = "Passe au Cc N°";
			//
			//Label240
			//
			this.Label240.Location = new Point(240, 8);
			this.Label240.Name = "Label240";
			this.Label240.Size = new Size(218, 16);
			this.Label240.TabIndex = 2;
			this.Label240.Text = "Distribution des CHARGES Eurocodes";
			//
			//RichTextBox4
			//
			this.RichTextBox4.Location = new Point(8, 20);
			this.RichTextBox4.Name = "RichTextBox4";
			this.RichTextBox4.Size = new Size(300, 150);
			this.RichTextBox4.TabIndex = 0;
			//
			//Button340
			//
			this.Button340.Location = new Point(8, 40);
			this.Button340.Name = "Button340";
			this.Button340.Size = new Size(104, 23);
			this.Button340.TabIndex = 3;
			this.Button340.Text = "Permanentes";
			//
			//GroupBox101
			//
			this.GroupBox101.Controls.Add(this.RadioButton121);
			this.GroupBox101.Controls.Add(this.RadioButton122);
			this.GroupBox101.Controls.Add(this.Button341);
			this.GroupBox101.Location = new Point(8, 291);
			this.GroupBox101.Name = "GroupBox101";
			this.GroupBox101.Size = new Size(248, 75);
			this.GroupBox101.TabIndex = 3;
			this.GroupBox101.Text = "Vent CM66";
			this.GroupBox101.Visible = false;
			//
			//RadioButton121
			//
			this.RadioButton121.Location = new Point(8, 20);
			this.RadioButton121.Name = "RadioButton121";
			this.RadioButton121.Size = new Size(114, 20);
			this.RadioButton121.TabIndex = 0;
			this.RadioButton121.Text = "Ouvert";
			//
			//RadioButton122
			//
			this.RadioButton122.Location = new Point(126, 20);
			this.RadioButton122.Name = "RadioButton122";
			this.RadioButton122.Size = new Size(114, 20);
			this.RadioButton122.TabIndex = 1;
			this.RadioButton122.Text = "Fermé";
			//
			//Button341
			//
			this.Button341.Location = new Point(8, 44);
			this.Button341.Name = "Button341";
			this.Button341.Size = new Size(160, 23);
			this.Button341.TabIndex = 2;
			this.Button341.Text = "Vent";
			//
			//GroupBox102
			//
			this.GroupBox102.Controls.Add(this.RadioButton123);
			this.GroupBox102.Controls.Add(this.RadioButton124);
			this.GroupBox102.Location = new Point(260, 291);
			this.GroupBox102.Name = "GroupBox102";
			this.GroupBox102.Size = new Size(248, 48);
			this.GroupBox102.TabIndex = 4;
			this.GroupBox102.Text = "Pignon";
			//
			//RadioButton123
			//
			this.RadioButton123.Location = new Point(8, 20);
			this.RadioButton123.Name = "RadioButton123";
			this.RadioButton123.Size = new Size(114, 20);
			this.RadioButton123.TabIndex = 0;
			this.RadioButton123.Text = "Sans pignon";
			//
			//RadioButton124
			//
			this.RadioButton124.Location = new Point(126, 20);
			this.RadioButton124.Name = "RadioButton124";
			this.RadioButton124.Size = new Size(114, 20);
			this.RadioButton124.TabIndex = 1;
			this.RadioButton124.Text = "Avec pignon";
			//
			//GroupBox103
			//
			this.GroupBox103.Controls.Add(this.Button342);
			this.GroupBox103.Controls.Add(this.Button343);
			this.GroupBox103.Controls.Add(this.Button346);
			this.GroupBox103.Controls.Add(this.Button347);
			this.GroupBox103.Location = new Point(8, 370);
			this.GroupBox103.Name = "GroupBox103";
			this.GroupBox103.Size = new Size(308, 51);
			this.GroupBox103.TabIndex = 5;
			this.GroupBox103.Text = "Catégories de charges";
			//
			//Button342
			//
			this.Button342.Location = new Point(8, 20);
			this.Button342.Name = "Button342";
			this.Button342.Size = new Size(72, 23);
			this.Button342.TabIndex = 0;
			this.Button342.Text = "Fin";
			//
			//Button343
			//
			this.Button343.Location = new Point(84, 20);
			this.Button343.Name = "Button343";
			this.Button343.Size = new Size(91, 23);
			this.Button343.TabIndex = 1;
			this.Button343.Text = "Autre catégorie";
			//
			//Button344
			//
			this.Button344.Location = new Point(312, 20);
			this.Button344.Name = "Button344";
			this.Button344.Size = new Size(76, 23);
			this.Button344.TabIndex = 1;
			this.Button344.Text = "PLANCHER";
			//
			//Button345
			//
			this.Button345.Location = new Point(390, 20);
			this.Button345.Name = "Button345";
			this.Button345.Size = new Size(71, 23);
			this.Button345.TabIndex = 2;
			this.Button345.Text = "Pont 4 cas";
			//
			//Button346
			//
			this.Button346.Location = new Point(179, 20);
			this.Button346.Name = "Button346";
			this.Button346.Size = new Size(64, 23);
			this.Button346.TabIndex = 2;
			this.Button346.Text = "Divers";
			//
			//Button347
			//
			this.Button347.Location = new Point(247, 20);
			this.Button347.Name = "Button347";
			this.Button347.Size = new Size(53, 23);
			this.Button347.TabIndex = 3;
			this.Button347.Text = "Annuler";
			//
			//Button348
			//
			this.Button348.Location = new Point(479, 8);
			this.Button348.Name = "Button348";
			this.Button348.Size = new Size(97, 23);
			this.Button348.TabIndex = 4;
			this.Button348.Text = "Refaire Cc N°";
			//
			//Button349
			//
			this.Button349.Location = new Point(8, 35);
			this.Button349.Name = "Button349";
			this.Button349.Size = new Size(167, 23);
			this.Button349.TabIndex = 5;
			this.Button349.Text = "Rajoute charges au Cc N°";
			//
			//GroupBox104
			//
			this.GroupBox104.Location = new Point(179, 35);
			this.GroupBox104.Name = "GroupBox104";
			this.GroupBox104.Size = new Size(130, 48);
			this.GroupBox104.TabIndex = 6;
			this.GroupBox104.Text = "";
			//
			//RadioButton125
			//
			this.RadioButton125.Location = new Point(126, 47);
			this.RadioButton125.Name = "RadioButton125";
			this.RadioButton125.Size = new Size(114, 20);
			this.RadioButton125.TabIndex = 0;
			this.RadioButton125.Text = "Profil vertical";
			//
			//Panel49
			//
			this.Panel49.Controls.Add(this.Button350);
			this.Panel49.Controls.Add(this.NumericUpDown100);
			this.Panel49.Controls.Add(this.Label242);
			this.Panel49.Controls.Add(this.Label243);
			this.Panel49.Controls.Add(this.Button352);
			this.Panel49.BorderStyle = BorderStyle.FixedSingle;
			this.Panel49.Location = new Point(104, 64);
			this.Panel49.Name = "Panel49";
			this.Panel49.Size = new Size(447, 39);
			this.Panel49.TabIndex = 6;
			this.Panel49.Visible = false;
			//
			//Button350
			//
			this.Button350.Location = new Point(8, 8);
			this.Button350.Name = "Button350";
			this.Button350.Size = new Size(104, 23);
			this.Button350.TabIndex = 0;
			this.Button350.Text = "Calculs ISICAL";
			//
			//NumericUpDown100
			//
			this.NumericUpDown100.Location = new Point(116, 8);
			this.NumericUpDown100.Maximum = 1000000000;
			this.NumericUpDown100.Minimum = -1000000000;
			this.NumericUpDown100.Name = "NumericUpDown100";
			this.NumericUpDown100.Size = new Size(80, 20);
			this.NumericUpDown100.TabIndex = 1;
			//
			//Label242
			//
			this.Label242.Location = new Point(200, 8);
			this.Label242.Name = "Label242";
			this.Label242.Size = new Size(54, 16);
			this.Label242.TabIndex = 2;
			this.Label242.Text = "Feuille";
			//
			//Label243
			//
			this.Label243.Location = new Point(258, 8);
			this.Label243.Name = "Label243";
			this.Label243.Size = new Size(54, 16);
			this.Label243.TabIndex = 3;
			this.Label243.Text = "";
			//
			//Button351
			//
			this.Button351.Location = new Point(293, 62);
			this.Button351.Name = "Button351";
			this.Button351.Size = new Size(97, 23);
			this.Button351.TabIndex = 12;
			this.Button351.Text = "Vérifications";
			//
			//Button352
			//
			this.Button352.Location = new Point(316, 8);
			this.Button352.Name = "Button352";
			this.Button352.Size = new Size(123, 23);
			this.Button352.TabIndex = 4;
			this.Button352.Text = "Eurocode 3 / CM66";
			//
			//Panel50
			//
			this.Panel50.Controls.Add(this.Button354);
			this.Panel50.Controls.Add(this.Label241);
			this.Panel50.Controls.Add(this.Label244);
			this.Panel50.Controls.Add(this.Panel51);
			this.Panel50.Controls.Add(this.Button361);
			this.Panel50.Controls.Add(this.Button362);
			this.Panel50.Controls.Add(this.Button363);
			this.Panel50.Controls.Add(this.Button364);
			this.Panel50.Controls.Add(this.Button365);
			this.Panel50.Controls.Add(this.Button366);
			this.Panel50.Controls.Add(this.Button492);
			this.Panel50.Controls.Add(this.Button494);
			this.Panel50.BorderStyle = BorderStyle.FixedSingle;
			this.Panel50.Location = new Point(104, 64);
			this.Panel50.Name = "Panel50";
			this.Panel50.Size = new Size(682, 161);
			this.Panel50.TabIndex = 7;
			this.Panel50.Visible = false;
			//
			//Button354
			//
			this.Button354.Location = new Point(8, 8);
			this.Button354.Name = "Button354";
			this.Button354.Size = new Size(97, 23);
			this.Button354.TabIndex = 0;
			this.Button354.Text = "Vérifications";
			//
			//Label241
			//
			this.Label241.Location = new Point(109, 8);
			this.Label241.Name = "Label241";
			this.Label241.Size = new Size(130, 16);
			this.Label241.TabIndex = 1;
			this.Label241.Text = "Feuille d'analyse N°";
			//
			//Label244
			//
			this.Label244.Location = new Point(243, 8);
			this.Label244.Name = "Label244";
			this.Label244.Size = new Size(54, 16);
			this.Label244.TabIndex = 2;
			this.Label244.Text = "";
			//
			//Panel51
			//
			this.Panel51.Controls.Add(this.PictureBox88);
			this.Panel51.Controls.Add(this.Button353);
			this.Panel51.Controls.Add(this.Button355);
			this.Panel51.Controls.Add(this.Button356);
			this.Panel51.Controls.Add(this.Button357);
			this.Panel51.Controls.Add(this.Button358);
			this.Panel51.Controls.Add(this.Button359);
			this.Panel51.Controls.Add(this.Button360);
			this.Panel51.BorderStyle = BorderStyle.FixedSingle;
			this.Panel51.Location = new Point(301, 8);
			this.Panel51.Name = "Panel51";
			this.Panel51.Size = new Size(284, 118);
			this.Panel51.TabIndex = 3;
			//
			//PictureBox88
			//
			this.PictureBox88.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox88.Location = new Point(8, 8);
			this.PictureBox88.Name = "PictureBox88";
			this.PictureBox88.Size = new Size(48, 48);
			this.PictureBox88.TabIndex = 0;
			//
			//Button353
			//
			this.Button353.Location = new Point(60, 8);
			this.Button353.Name = "Button353";
			this.Button353.Size = new Size(72, 23);
			this.Button353.TabIndex = 1;
			this.Button353.Text = "Hypothèses";
			//
			//Button355
			//
			this.Button355.Location = new Point(136, 8);
			this.Button355.Name = "Button355";
			this.Button355.Size = new Size(116, 23);
			this.Button355.TabIndex = 2;
			this.Button355.Text = "BARRE à ANALYSER";
			//
			//Button356
			//
			this.Button356.Location = new Point(8, 60);
			this.Button356.Name = "Button356";
			this.Button356.Size = new Size(116, 23);
			this.Button356.TabIndex = 3;
			this.Button356.Text = "BARRE à ANALYSER";
			//
			//Button357
			//
			this.Button357.Location = new Point(128, 60);
			this.Button357.Name = "Button357";
			this.Button357.Size = new Size(72, 23);
			this.Button357.TabIndex = 4;
			this.Button357.Text = "Descentes";
			//
			//Button358
			//
			this.Button358.Location = new Point(204, 60);
			this.Button358.Name = "Button358";
			this.Button358.Size = new Size(72, 23);
			this.Button358.TabIndex = 5;
			this.Button358.Text = "Efforts";
			//
			//Button359
			//
			this.Button359.Location = new Point(8, 87);
			this.Button359.Name = "Button359";
			this.Button359.Size = new Size(72, 23);
			this.Button359.TabIndex = 6;
			this.Button359.Text = "Flambement";
			//
			//Button360
			//
			this.Button360.Location = new Point(84, 87);
			this.Button360.Name = "Button360";
			this.Button360.Size = new Size(72, 23);
			this.Button360.TabIndex = 7;
			this.Button360.Text = "Résultats";
			//
			//PictureBox68
			//
			this.PictureBox68.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox68.Location = new Point(104, 64);
			this.PictureBox68.Name = "PictureBox68";
			this.PictureBox68.Size = new Size(600, 400);
			this.PictureBox68.SizeMode = PictureBoxSizeMode.AutoSize;
			this.PictureBox68.TabIndex = 8;
			this.PictureBox68.Visible = false;
			//
			//Button429
			//
			this.Button429.Location = new Point(414, 252);
			this.Button429.Name = "Button429";
			this.Button429.Size = new Size(72, 23);
			this.Button429.TabIndex = 0;
			this.Button429.Text = "Imprimer hypothèses";
			//
			//Label277
			//
			this.Label277.Location = new Point(8, 16);
			this.Label277.Name = "Label277";
			this.Label277.Size = new Size(144, 16);
			this.Label277.TabIndex = 1;
			this.Label277.Text = "Se(0)=Ag*S --->";
			//
			//Label278
			//
			this.Label278.Location = new Point(156, 16);
			this.Label278.Name = "Label278";
			this.Label278.Size = new Size(224, 16);
			this.Label278.TabIndex = 2;
			this.Label278.Text = "Se(Tb à Tc)=Ag*S*Eta*2.5 --->";
			//
			//Label279
			//
			this.Label279.Location = new Point(8, 34);
			this.Label279.Name = "Label279";
			this.Label279.Size = new Size(224, 16);
			this.Label279.TabIndex = 3;
			this.Label279.Text = "Se(Td)=Ag*S*Eta*2.5*(Tc/T) --->";
			//
			//Label280
			//
			this.Label280.Location = new Point(8, 52);
			this.Label280.Name = "Label280";
			this.Label280.Size = new Size(334, 16);
			this.Label280.TabIndex = 4;
			this.Label280.Text = "Avg < 2.5 m/s² : le spectre vertical";
			//
			//NumericUpDown116
			//
			this.NumericUpDown116.DecimalPlaces = 2;
			this.NumericUpDown116.Location = new Point(352, 16);
			this.NumericUpDown116.Maximum = 1000000000;
			this.NumericUpDown116.Minimum = -1000000000;
			this.NumericUpDown116.Name = "NumericUpDown116";
			this.NumericUpDown116.Size = new Size(54, 20);
			this.NumericUpDown116.TabIndex = 0;
			//
			//Label325
			//
			this.Label325.Location = new Point(8, 34);
			this.Label325.Name = "Label325";
			this.Label325.Size = new Size(400, 16);
			this.Label325.TabIndex = 0;
			//
			//Label326
			//
			this.Label326.Location = new Point(8, 52);
			this.Label326.Name = "Label326";
			this.Label326.Size = new Size(462, 16);
			this.Label326.TabIndex = 5;
			//
			//Panel60
			//
			this.Panel60.Controls.Add(this.RadioButton138);
			this.Panel60.Controls.Add(this.RadioButton139);
			this.Panel60.Controls.Add(this.RadioButton140);
			this.Panel60.Controls.Add(this.ComboBox5);
			this.Panel60.Controls.Add(this.GroupBox125);
			this.Panel60.Controls.Add(this.GroupBox126);
			this.Panel60.Controls.Add(this.Button483);
			this.Panel60.BorderStyle = BorderStyle.FixedSingle;
			this.Panel60.Location = new Point(104, 64);
			this.Panel60.Name = "Panel60";
			this.Panel60.Size = new Size(581, 113);
			this.Panel60.TabIndex = 9;
			this.Panel60.Visible = false;
			//
			//RadioButton138
			//
			this.RadioButton138.Location = new Point(8, 8);
			this.RadioButton138.Name = "RadioButton138";
			this.RadioButton138.Size = new Size(114, 20);
			this.RadioButton138.TabIndex = 0;
			this.RadioButton138.Text = "Cisaillement";
			//
			//RadioButton139
			//
			this.RadioButton139.Location = new Point(126, 8);
			this.RadioButton139.Name = "RadioButton139";
			this.RadioButton139.Size = new Size(114, 20);
			this.RadioButton139.TabIndex = 1;
			this.RadioButton139.Text = "Traction";
			//
			//RadioButton140
			//
			this.RadioButton140.Location = new Point(244, 8);
			this.RadioButton140.Name = "RadioButton140";
			this.RadioButton140.Size = new Size(114, 20);
			this.RadioButton140.TabIndex = 2;
			this.RadioButton140.Text = "Ancrage";
			//
			//ComboBox5
			//
			this.ComboBox5.Location = new Point(362, 8);
			this.ComboBox5.Name = "ComboBox5";
			this.ComboBox5.Size = new Size(121, 21);
			this.ComboBox5.TabIndex = 3;
			this.ComboBox5.Items.AddRange(new object[] { "12", "14", "16", "18", "20", "22", "24", "27", "30" });
			//
			//GroupBox125
			//
			this.GroupBox125.Controls.Add(this.NumericUpDown110);
			this.GroupBox125.Controls.Add(this.NumericUpDown111);
			this.GroupBox125.Controls.Add(this.NumericUpDown112);
			this.GroupBox125.Controls.Add(this.NumericUpDown113);
			this.GroupBox125.Controls.Add(this.NumericUpDown114);
			this.GroupBox125.Location = new Point(8, 33);
			this.GroupBox125.Name = "GroupBox125";
			this.GroupBox125.Size = new Size(264, 72);
			this.GroupBox125.TabIndex = 4;
			this.GroupBox125.Text = "Canne d'ancrage";
			//
			//NumericUpDown110
			//
			this.NumericUpDown110.DecimalPlaces = 2;
			this.NumericUpDown110.Location = new Point(8, 20);
			this.NumericUpDown110.Maximum = 1000000000;
			this.NumericUpDown110.Minimum = -1000000000;
			this.NumericUpDown110.Name = "NumericUpDown110";
			this.NumericUpDown110.Size = new Size(80, 20);
			this.NumericUpDown110.TabIndex = 0;
			//
			//NumericUpDown111
			//
			this.NumericUpDown111.DecimalPlaces = 2;
			this.NumericUpDown111.Location = new Point(92, 20);
			this.NumericUpDown111.Maximum = 1000000000;
			this.NumericUpDown111.Minimum = -1000000000;
			this.NumericUpDown111.Name = "NumericUpDown111";
			this.NumericUpDown111.Size = new Size(80, 20);
			this.NumericUpDown111.TabIndex = 1;
			//
			//NumericUpDown112
			//
			this.NumericUpDown112.DecimalPlaces = 2;
			this.NumericUpDown112.Location = new Point(176, 20);
			this.NumericUpDown112.Maximum = 1000000000;
			this.NumericUpDown112.Minimum = -1000000000;
			this.NumericUpDown112.Name = "NumericUpDown112";
			this.NumericUpDown112.Size = new Size(80, 20);
			this.NumericUpDown112.TabIndex = 2;
			//
			//NumericUpDown113
			//
			this.NumericUpDown113.DecimalPlaces = 2;
			this.NumericUpDown113.Location = new Point(8, 44);
			this.NumericUpDown113.Maximum = 1000000000;
			this.NumericUpDown113.Minimum = -1000000000;
			this.NumericUpDown113.Name = "NumericUpDown113";
			this.NumericUpDown113.Size = new Size(80, 20);
			this.NumericUpDown113.TabIndex = 3;
			//
			//NumericUpDown114
			//
			this.NumericUpDown114.DecimalPlaces = 2;
			this.NumericUpDown114.Location = new Point(92, 44);
			this.NumericUpDown114.Maximum = 1000000000;
			this.NumericUpDown114.Minimum = -1000000000;
			this.NumericUpDown114.Name = "NumericUpDown114";
			this.NumericUpDown114.Size = new Size(80, 20);
			this.NumericUpDown114.TabIndex = 4;
			//
			//GroupBox126
			//
			this.GroupBox126.Controls.Add(this.ComboBox4);
			this.GroupBox126.Controls.Add(this.NumericUpDown115);
			this.GroupBox126.Location = new Point(276, 33);
			this.GroupBox126.Name = "GroupBox126";
			this.GroupBox126.Size = new Size(221, 49);
			this.GroupBox126.TabIndex = 5;
			this.GroupBox126.Text = "Boulon";
			//
			//ComboBox4
			//
			this.ComboBox4.Location = new Point(8, 20);
			this.ComboBox4.Name = "ComboBox4";
			this.ComboBox4.Size = new Size(121, 21);
			this.ComboBox4.TabIndex = 0;
			this.ComboBox4.Items.AddRange(new object[] { "4.6", "5.6", "6.8", "8.8", "10.9" });
			//
			//NumericUpDown115
			//
			this.NumericUpDown115.DecimalPlaces = 2;
			this.NumericUpDown115.Location = new Point(133, 20);
			this.NumericUpDown115.Maximum = 1000000000;
			this.NumericUpDown115.Minimum = -1000000000;
			this.NumericUpDown115.Name = "NumericUpDown115";
			this.NumericUpDown115.Size = new Size(80, 20);
			this.NumericUpDown115.TabIndex = 1;
			//
			//Panel35
			//
			this.Panel35.Controls.Add(this.CheckBox28);
			this.Panel35.Controls.Add(this.CheckBox29);
			this.Panel35.Controls.Add(this.CheckBox30);
			this.Panel35.Controls.Add(this.CheckBox31);
			this.Panel35.Controls.Add(this.CheckBox32);
			this.Panel35.Controls.Add(this.CheckBox33);
			this.Panel35.Controls.Add(this.CheckBox34);
			this.Panel35.Controls.Add(this.CheckBox35);
			this.Panel35.Controls.Add(this.CheckBox36);
			this.Panel35.Controls.Add(this.CheckBox37);
			this.Panel35.Controls.Add(this.CheckBox38);
			this.Panel35.Controls.Add(this.CheckBox39);
			this.Panel35.Controls.Add(this.Button269);
			this.Panel35.Controls.Add(this.Button272);
			this.Panel35.Controls.Add(this.Button273);
			this.Panel35.Controls.Add(this.Button275);
			this.Panel35.Controls.Add(this.Button276);
			this.Panel35.Controls.Add(this.CheckBox44);
			this.Panel35.Controls.Add(this.CheckBox59);
			this.Panel35.Controls.Add(this.CheckBox60);
			this.Panel35.Controls.Add(this.Button271);
			this.Panel35.BorderStyle = BorderStyle.FixedSingle;
			this.Panel35.Location = new Point(104, 64);
			this.Panel35.Name = "Panel35";
			this.Panel35.Size = new Size(680, 118);
			this.Panel35.TabIndex = 10;
			this.Panel35.Visible = false;
			//
			//CheckBox28
			//
			this.CheckBox28.Location = new Point(8, 8);
			this.CheckBox28.Name = "CheckBox28";
			this.CheckBox28.Checked = true;
			this.CheckBox28.Size = new Size(89, 20);
			this.CheckBox28.TabIndex = 0;
			this.CheckBox28.Text = "Pèse brun";
			//
			//CheckBox29
			//
			this.CheckBox29.Location = new Point(101, 8);
			this.CheckBox29.Name = "CheckBox29";
			this.CheckBox29.Checked = true;
			this.CheckBox29.Size = new Size(89, 20);
			this.CheckBox29.TabIndex = 1;
			this.CheckBox29.Text = "Pèse vert";
			//
			//CheckBox30
			//
			this.CheckBox30.Location = new Point(194, 8);
			this.CheckBox30.Name = "CheckBox30";
			this.CheckBox30.Checked = true;
			this.CheckBox30.Size = new Size(89, 20);
			this.CheckBox30.TabIndex = 2;
			this.CheckBox30.Text = "Pèse bleu";
			this.CheckBox30.CheckedChanged += this.CheckBox30_CheckedChanged;
			//
			//CheckBox31
			//
			this.CheckBox31.Location = new Point(287, 8);
			this.CheckBox31.Name = "CheckBox31";
			this.CheckBox31.Checked = true;
			this.CheckBox31.Size = new Size(89, 20);
			this.CheckBox31.TabIndex = 3;
			this.CheckBox31.Text = "Pèse gris";
			this.CheckBox31.CheckedChanged += this.CheckBox31_CheckedChanged;
			//
			//CheckBox32
			//
			this.CheckBox32.Location = new Point(380, 8);
			this.CheckBox32.Name = "CheckBox32";
			this.CheckBox32.Checked = true;
			this.CheckBox32.Size = new Size(89, 20);
			this.CheckBox32.TabIndex = 4;
			this.CheckBox32.Text = "Pèse jaune";
			this.CheckBox32.CheckedChanged += this.CheckBox32_CheckedChanged;
			//
			//CheckBox33
			//
			this.CheckBox33.Location = new Point(473, 8);
			this.CheckBox33.Name = "CheckBox33";
			this.CheckBox33.Checked = true;
			this.CheckBox33.Size = new Size(89, 20);
			this.CheckBox33.TabIndex = 5;
			this.CheckBox33.Text = "Pèse rouge";
			this.CheckBox33.CheckedChanged += this.CheckBox33_CheckedChanged;
			//
			//CheckBox34
			//
			this.CheckBox34.Location = new Point(566, 8);
			this.CheckBox34.Name = "CheckBox34";
			this.CheckBox34.Checked = true;
			this.CheckBox34.Size = new Size(89, 20);
			this.CheckBox34.TabIndex = 6;
			this.CheckBox34.Text = "Peint brun";
			//
			//CheckBox35
			//
			this.CheckBox35.Location = new Point(8, 32);
			this.CheckBox35.Name = "CheckBox35";
			this.CheckBox35.Checked = true;
			this.CheckBox35.Size = new Size(89, 20);
			this.CheckBox35.TabIndex = 7;
			this.CheckBox35.Text = "Peint vert";
			//
			//CheckBox36
			//
			this.CheckBox36.Location = new Point(101, 32);
			this.CheckBox36.Name = "CheckBox36";
			this.CheckBox36.Checked = true;
			this.CheckBox36.Size = new Size(89, 20);
			this.CheckBox36.TabIndex = 8;
			this.CheckBox36.Text = "Peint bleu";
			//
			//CheckBox37
			//
			this.CheckBox37.Location = new Point(194, 32);
			this.CheckBox37.Name = "CheckBox37";
			this.CheckBox37.Checked = true;
			this.CheckBox37.Size = new Size(89, 20);
			this.CheckBox37.TabIndex = 9;
			this.CheckBox37.Text = "Peint gris";
			//
			//CheckBox38
			//
			this.CheckBox38.Location = new Point(287, 32);
			this.CheckBox38.Name = "CheckBox38";
			this.CheckBox38.Checked = true;
			this.CheckBox38.Size = new Size(89, 20);
			this.CheckBox38.TabIndex = 10;
			this.CheckBox38.Text = "Peint jaune";
			//
			//CheckBox39
			//
			this.CheckBox39.Location = new Point(380, 32);
			this.CheckBox39.Name = "CheckBox39";
			this.CheckBox39.Checked = true;
			this.CheckBox39.Size = new Size(89, 20);
			this.CheckBox39.TabIndex = 11;
			this.CheckBox39.Text = "Peint rouge";
			//
			//Button269
			//
			this.Button269.Location = new Point(473, 32);
			this.Button269.Name = "Button269";
			this.Button269.Size = new Size(79, 23);
			this.Button269.TabIndex = 12;
			this.Button269.Text = "Devis .txt";
			//
			//Button272
			//
			this.Button272.Location = new Point(556, 32);
			this.Button272.Name = "Button272";
			this.Button272.Size = new Size(116, 23);
			this.Button272.TabIndex = 13;
			this.Button272.Text = "Liste des barres";
			//
			//Button273
			//
			this.Button273.Location = new Point(8, 59);
			this.Button273.Name = "Button273";
			this.Button273.Size = new Size(116, 23);
			this.Button273.TabIndex = 14;
			this.Button273.Text = "Plan d'une barre";
			//
			//Button275
			//
			this.Button275.Location = new Point(128, 59);
			this.Button275.Name = "Button275";
			this.Button275.Size = new Size(72, 23);
			this.Button275.TabIndex = 15;
			this.Button275.Text = "Imprimer";
			//
			//Button276
			//
			this.Button276.Location = new Point(204, 59);
			this.Button276.Name = "Button276";
			this.Button276.Size = new Size(72, 23);
			this.Button276.TabIndex = 16;
			this.Button276.Text = "Impr. plan";
			//
			//CheckBox44
			//
			this.CheckBox44.Location = new Point(280, 59);
			this.CheckBox44.Name = "CheckBox44";
			this.CheckBox44.Size = new Size(89, 20);
			this.CheckBox44.TabIndex = 17;
			this.CheckBox44.Text = "En couleur";
			//
			//CheckBox59
			//
			this.CheckBox59.Location = new Point(373, 59);
			this.CheckBox59.Name = "CheckBox59";
			this.CheckBox59.Checked = true;
			this.CheckBox59.Size = new Size(89, 20);
			this.CheckBox59.TabIndex = 18;
			this.CheckBox59.Text = "Peint mauve";
			//
			//CheckBox60
			//
			this.CheckBox60.Location = new Point(466, 59);
			this.CheckBox60.Name = "CheckBox60";
			this.CheckBox60.Checked = true;
			this.CheckBox60.Size = new Size(89, 20);
			this.CheckBox60.TabIndex = 19;
			this.CheckBox60.Text = "Pèse mauve";
			//
			//Panel54
			//
			this.Panel54.Controls.Add(this.Button381);
			this.Panel54.Controls.Add(this.Button382);
			this.Panel54.Controls.Add(this.Button389);
			this.Panel54.Controls.Add(this.Label254);
			this.Panel54.Controls.Add(this.Button390);
			this.Panel54.Controls.Add(this.Button391);
			this.Panel54.Controls.Add(this.Button392);
			this.Panel54.Controls.Add(this.Label256);
			this.Panel54.Controls.Add(this.Button393);
			this.Panel54.Controls.Add(this.Label255);
			this.Panel54.Controls.Add(this.Label257);
			this.Panel54.Controls.Add(this.Button394);
			this.Panel54.Controls.Add(this.Label258);
			this.Panel54.Controls.Add(this.Button395);
			this.Panel54.Controls.Add(this.Button396);
			this.Panel54.Controls.Add(this.Label259);
			this.Panel54.Controls.Add(this.Button397);
			this.Panel54.Controls.Add(this.Button398);
			this.Panel54.Controls.Add(this.Label260);
			this.Panel54.Controls.Add(this.Button399);
			this.Panel54.Controls.Add(this.Button400);
			this.Panel54.Controls.Add(this.Button401);
			this.Panel54.Controls.Add(this.Button402);
			this.Panel54.BorderStyle = BorderStyle.FixedSingle;
			this.Panel54.Location = new Point(104, 64);
			this.Panel54.Name = "Panel54";
			this.Panel54.Size = new Size(700, 93);
			this.Panel54.TabIndex = 11;
			this.Panel54.Visible = false;
			//
			//Button381
			//
			this.Button381.Location = new Point(8, 8);
			this.Button381.Name = "Button381";
			this.Button381.Size = new Size(72, 23);
			this.Button381.TabIndex = 0;
			this.Button381.Text = "Largeur +";
			//
			//Button382
			//
			this.Button382.Location = new Point(84, 8);
			this.Button382.Name = "Button382";
			this.Button382.Size = new Size(72, 23);
			this.Button382.TabIndex = 1;
			this.Button382.Text = "Position";
			//
			//Button389
			//
			this.Button389.Location = new Point(160, 8);
			this.Button389.Name = "Button389";
			this.Button389.Size = new Size(72, 23);
			this.Button389.TabIndex = 2;
			this.Button389.Text = "Espace +";
			//
			//Label254
			//
			this.Label254.Location = new Point(236, 8);
			this.Label254.Name = "Label254";
			this.Label254.Size = new Size(54, 16);
			this.Label254.TabIndex = 3;
			this.Label254.Text = "";
			//
			//Button390
			//
			this.Button390.Location = new Point(294, 8);
			this.Button390.Name = "Button390";
			this.Button390.Size = new Size(72, 23);
			this.Button390.TabIndex = 4;
			this.Button390.Text = "Echelle +";
			//
			//Button391
			//
			this.Button391.Location = new Point(370, 8);
			this.Button391.Name = "Button391";
			this.Button391.Size = new Size(72, 23);
			this.Button391.TabIndex = 5;
			this.Button391.Text = "Espace -";
			//
			//Button392
			//
			this.Button392.Location = new Point(446, 8);
			this.Button392.Name = "Button392";
			this.Button392.Size = new Size(123, 23);
			this.Button392.TabIndex = 6;
			this.Button392.Text = "Eurocode 3 / CM66";
			//
			//Label256
			//
			this.Label256.Location = new Point(573, 8);
			this.Label256.Name = "Label256";
			this.Label256.Size = new Size(54, 16);
			this.Label256.TabIndex = 7;
			this.Label256.Text = "";
			//
			//Button393
			//
			this.Button393.Location = new Point(8, 35);
			this.Button393.Name = "Button393";
			this.Button393.Size = new Size(72, 23);
			this.Button393.TabIndex = 8;
			this.Button393.Text = "Largeur -";
			//
			//Label255
			//
			this.Label255.Location = new Point(84, 35);
			this.Label255.Name = "Label255";
			this.Label255.Size = new Size(54, 16);
			this.Label255.TabIndex = 9;
			this.Label255.Text = "";
			//
			//Label257
			//
			this.Label257.Location = new Point(142, 35);
			this.Label257.Name = "Label257";
			this.Label257.Size = new Size(54, 16);
			this.Label257.TabIndex = 10;
			this.Label257.Text = "";
			//
			//Button394
			//
			this.Button394.Location = new Point(200, 35);
			this.Button394.Name = "Button394";
			this.Button394.Size = new Size(72, 23);
			this.Button394.TabIndex = 11;
			this.Button394.Text = "Echelle -";
			//
			//Label258
			//
			this.Label258.Location = new Point(276, 35);
			this.Label258.Name = "Label258";
			this.Label258.Size = new Size(54, 16);
			this.Label258.TabIndex = 12;
			this.Label258.Text = "";
			//
			//Button395
			//
			this.Button395.Location = new Point(334, 35);
			this.Button395.Name = "Button395";
			this.Button395.Size = new Size(72, 23);
			this.Button395.TabIndex = 13;
			this.Button395.Text = "2 rangs";
			//
			//Button396
			//
			this.Button396.Location = new Point(410, 35);
			this.Button396.Name = "Button396";
			this.Button396.Size = new Size(72, 23);
			this.Button396.TabIndex = 14;
			this.Button396.Text = "1 rang";
			//
			//Label259
			//
			this.Label259.Location = new Point(486, 35);
			this.Label259.Name = "Label259";
			this.Label259.Size = new Size(54, 16);
			this.Label259.TabIndex = 15;
			this.Label259.Text = "";
			//
			//Button397
			//
			this.Button397.Location = new Point(544, 35);
			this.Button397.Name = "Button397";
			this.Button397.Size = new Size(72, 23);
			this.Button397.TabIndex = 16;
			this.Button397.Text = "Rangs -";
			//
			//Button398
			//
			this.Button398.Location = new Point(620, 35);
			this.Button398.Name = "Button398";
			this.Button398.Size = new Size(72, 23);
			this.Button398.TabIndex = 17;
			this.Button398.Text = "Rangs +";
			//
			//Label260
			//
			this.Label260.Location = new Point(8, 62);
			this.Label260.Name = "Label260";
			this.Label260.Size = new Size(54, 16);
			this.Label260.TabIndex = 18;
			this.Label260.Text = "";
			//
			//Button399
			//
			this.Button399.Location = new Point(66, 62);
			this.Button399.Name = "Button399";
			this.Button399.Size = new Size(72, 23);
			this.Button399.TabIndex = 19;
			this.Button399.Text = "Valeur";
			//
			//Button400
			//
			this.Button400.Location = new Point(142, 62);
			this.Button400.Name = "Button400";
			this.Button400.Size = new Size(72, 23);
			this.Button400.TabIndex = 20;
			this.Button400.Text = "Ce / Ci";
			//
			//Button401
			//
			this.Button401.Location = new Point(218, 62);
			this.Button401.Name = "Button401";
			this.Button401.Size = new Size(72, 23);
			this.Button401.TabIndex = 21;
			this.Button401.Text = "Button401";
			this.Button401.Visible = false;
			//
			//Button402
			//
			this.Button402.Location = new Point(294, 62);
			this.Button402.Name = "Button402";
			this.Button402.Size = new Size(223, 23);
			this.Button402.TabIndex = 22;
			this.Button402.Text = "BARRE pour en retrouver le PROFIL";
			//
			//Button403
			//
			this.Button403.Location = new Point(304, 8);
			this.Button403.Name = "Button403";
			this.Button403.Size = new Size(72, 23);
			this.Button403.TabIndex = 23;
			this.Button403.Text = "Imprimer";
			//
			//Button404
			//
			this.Button404.Location = new Point(380, 8);
			this.Button404.Name = "Button404";
			this.Button404.Size = new Size(72, 23);
			this.Button404.TabIndex = 24;
			this.Button404.Text = "Aperçu";
			//
			//Panel55
			//
			this.Panel55.Controls.Add(this.Button404);
			this.Panel55.Controls.Add(this.Button403);
			this.Panel55.Controls.Add(this.Label262);
			this.Panel55.Controls.Add(this.Button405);
			this.Panel55.Controls.Add(this.RichTextBox5);
			this.Panel55.Controls.Add(this.Label263);
			this.Panel55.Controls.Add(this.Button407);
			this.Panel55.BorderStyle = BorderStyle.FixedSingle;
			this.Panel55.Location = new Point(104, 64);
			this.Panel55.Name = "Panel55";
			this.Panel55.Size = new Size(728, 304);
			this.Panel55.TabIndex = 12;
			this.Panel55.Visible = false;
			//
			//Label262
			//
			this.Label262.Location = new Point(8, 8);
			this.Label262.Name = "Label262";
			this.Label262.Size = new Size(54, 16);
			this.Label262.TabIndex = 0;
			this.Label262.Text = "";
			//
			//Button405
			//
			this.Button405.Location = new Point(66, 8);
			this.Button405.Name = "Button405";
			this.Button405.Size = new Size(104, 23);
			this.Button405.TabIndex = 1;
			this.Button405.Text = "Retour";
			//
			//Button406
			//
			this.Button406.Location = new Point(394, 62);
			this.Button406.Name = "Button406";
			this.Button406.Size = new Size(66, 23);
			this.Button406.TabIndex = 13;
			this.Button406.Text = "Rapports";
			//
			//RichTextBox5
			//
			this.RichTextBox5.Location = new Point(8, 48);
			this.RichTextBox5.Name = "RichTextBox5";
			this.RichTextBox5.Size = new Size(704, 248);
			this.RichTextBox5.TabIndex = 2;
			//
			//Label263
			//
			this.Label263.Location = new Point(174, 8);
			this.Label263.Name = "Label263";
			this.Label263.Size = new Size(54, 16);
			this.Label263.TabIndex = 3;
			this.Label263.Text = "";
			//
			//Button407
			//
			this.Button407.Location = new Point(232, 8);
			this.Button407.Name = "Button407";
			this.Button407.Size = new Size(66, 23);
			this.Button407.TabIndex = 4;
			this.Button407.Text = "Aide logo";
			//
			//GroupBox108
			//
			this.GroupBox108.Controls.Add(this.RadioButton132);
			this.GroupBox108.Controls.Add(this.RadioButton133);
			this.GroupBox108.Controls.Add(this.Button408);
			this.GroupBox108.Controls.Add(this.Button409);
			this.GroupBox108.Controls.Add(this.Label261);
			this.GroupBox108.Location = new Point(8, 89);
			this.GroupBox108.Name = "GroupBox108";
			this.GroupBox108.Size = new Size(464, 71);
			this.GroupBox108.TabIndex = 14;
			this.GroupBox108.Text = "Chargement";
			//
			//RadioButton132
			//
			this.RadioButton132.Location = new Point(8, 20);
			this.RadioButton132.Name = "RadioButton132";
			this.RadioButton132.Size = new Size(114, 20);
			this.RadioButton132.TabIndex = 0;
			this.RadioButton132.Text = "Listing normal";
			//
			//RadioButton133
			//
			this.RadioButton133.Location = new Point(126, 20);
			this.RadioButton133.Name = "RadioButton133";
			this.RadioButton133.Size = new Size(114, 20);
			this.RadioButton133.TabIndex = 1;
			this.RadioButton133.Text = "Listing compact";
			//
			//Button408
			//
			this.Button408.Location = new Point(244, 20);
			this.Button408.Name = "Button408";
			this.Button408.Size = new Size(104, 23);
			this.Button408.TabIndex = 2;
			this.Button408.Text = "Travées";
			//
			//Button409
			//
			this.Button409.Location = new Point(352, 20);
			this.Button409.Name = "Button409";
			this.Button409.Size = new Size(104, 23);
			this.Button409.TabIndex = 3;
			this.Button409.Text = "Continuité";
			//
			//Button410
			//
			this.Button410.Location = new Point(534, 8);
			this.Button410.Name = "Button410";
			this.Button410.Size = new Size(64, 23);
			this.Button410.TabIndex = 4;
			this.Button410.Text = "Charges";
			//
			//Button411
			//
			this.Button411.Location = new Point(226, 8);
			this.Button411.Name = "Button411";
			this.Button411.Size = new Size(150, 23);
			this.Button411.TabIndex = 5;
			this.Button411.Text = "Cas de charges précédent";
			//
			//Button412
			//
			this.Button412.Location = new Point(380, 8);
			this.Button412.Name = "Button412";
			this.Button412.Size = new Size(150, 23);
			this.Button412.TabIndex = 6;
			this.Button412.Text = "Cas de charges suivant";
			//
			//Label261
			//
			this.Label261.Location = new Point(8, 47);
			this.Label261.Name = "Label261";
			this.Label261.Size = new Size(98, 16);
			this.Label261.TabIndex = 4;
			this.Label261.Text = "Selon Eurocodes";
			//
			//Button413
			//
			this.Button413.Location = new Point(8, 8);
			this.Button413.Name = "Button413";
			this.Button413.Size = new Size(217, 23);
			this.Button413.TabIndex = 0;
			this.Button413.Text = "OUVRIR FENETRE autour des BARRES";
			//
			//GroupBox109
			//
			this.GroupBox109.Controls.Add(this.Button414);
			this.GroupBox109.Controls.Add(this.Button415);
			this.GroupBox109.Controls.Add(this.Button416);
			this.GroupBox109.Location = new Point(262, 315);
			this.GroupBox109.Name = "GroupBox109";
			this.GroupBox109.Size = new Size(240, 51);
			this.GroupBox109.TabIndex = 7;
			this.GroupBox109.Text = "Noeuds au niveau du N° 1";
			//
			//Button414
			//
			this.Button414.Location = new Point(8, 20);
			this.Button414.Name = "Button414";
			this.Button414.Size = new Size(72, 23);
			this.Button414.TabIndex = 0;
			this.Button414.Text = "Même X";
			//
			//Button415
			//
			this.Button415.Location = new Point(84, 20);
			this.Button415.Name = "Button415";
			this.Button415.Size = new Size(72, 23);
			this.Button415.TabIndex = 1;
			this.Button415.Text = "Même Y";
			//
			//Button416
			//
			this.Button416.Location = new Point(160, 20);
			this.Button416.Name = "Button416";
			this.Button416.Size = new Size(72, 23);
			this.Button416.TabIndex = 2;
			this.Button416.Text = "Même Z";
			//
			//Button417
			//
			this.Button417.Location = new Point(506, 315);
			this.Button417.Name = "Button417";
			this.Button417.Size = new Size(72, 23);
			this.Button417.TabIndex = 8;
			this.Button417.Text = "Géométrie";
			//
			//Panel56
			//
			this.Panel56.Controls.Add(this.Button423);
			this.Panel56.Controls.Add(this.Label265);
			this.Panel56.Controls.Add(this.Label266);
			this.Panel56.Controls.Add(this.Button418);
			this.Panel56.Controls.Add(this.Button419);
			this.Panel56.Controls.Add(this.Button420);
			this.Panel56.Controls.Add(this.Button421);
			this.Panel56.BorderStyle = BorderStyle.FixedSingle;
			this.Panel56.Location = new Point(104, 64);
			this.Panel56.Name = "Panel56";
			this.Panel56.Size = new Size(589, 66);
			this.Panel56.TabIndex = 13;
			this.Panel56.Visible = false;
			//
			//Button423
			//
			this.Button423.Location = new Point(8, 8);
			this.Button423.Name = "Button423";
			this.Button423.Size = new Size(64, 23);
			this.Button423.TabIndex = 0;
			this.Button423.Text = "ISICAL";
			//
			//Label265
			//
			this.Label265.Location = new Point(76, 8);
			this.Label265.Name = "Label265";
			this.Label265.Size = new Size(54, 16);
			this.Label265.TabIndex = 1;
			this.Label265.Text = "";
			//
			//Label266
			//
			this.Label266.Location = new Point(134, 8);
			this.Label266.Name = "Label266";
			this.Label266.Size = new Size(54, 16);
			this.Label266.TabIndex = 2;
			this.Label266.Text = "";
			//
			//Button418
			//
			this.Button418.Location = new Point(192, 8);
			this.Button418.Name = "Button418";
			this.Button418.Size = new Size(110, 23);
			this.Button418.TabIndex = 3;
			this.Button418.Text = "BARRE à ENLEVER";
			//
			//Button419
			//
			this.Button419.Location = new Point(306, 8);
			this.Button419.Name = "Button419";
			this.Button419.Size = new Size(192, 23);
			this.Button419.TabIndex = 4;
			this.Button419.Text = "DEBUT d'une BARRE à rajouter";
			//
			//Button420
			//
			this.Button420.Location = new Point(502, 8);
			this.Button420.Name = "Button420";
			this.Button420.Size = new Size(79, 23);
			this.Button420.TabIndex = 5;
			this.Button420.Text = "Glisser noeud";
			//
			//Button421
			//
			this.Button421.Location = new Point(8, 35);
			this.Button421.Name = "Button421";
			this.Button421.Size = new Size(230, 23);
			this.Button421.TabIndex = 6;
			this.Button421.Text = "BARRE où il faut RAJOUTER un NOEUD";
			//
			//GroupBox110
			//
			this.GroupBox110.Controls.Add(this.CheckBox53);
			this.GroupBox110.Controls.Add(this.CheckBox54);
			this.GroupBox110.Controls.Add(this.CheckBox55);
			this.GroupBox110.Location = new Point(308, 36);
			this.GroupBox110.Size = new Size(290, 72);
			this.GroupBox110.Name = "GroupBox110";
			this.GroupBox110.TabIndex = 14;
			this.GroupBox110.Text = "Symétrie de la copie";
			this.GroupBox110.Visible = false;
			//
			//CheckBox53
			//
			this.CheckBox53.Location = new Point(8, 20);
			this.CheckBox53.Name = "CheckBox53";
			this.CheckBox53.Size = new Size(133, 20);
			this.CheckBox53.TabIndex = 0;
			this.CheckBox53.Text = "Axe X de symétrie";
			//
			//RadioButton128
			//
			this.RadioButton128.Location = new Point(476, 89);
			this.RadioButton128.Name = "RadioButton128";
			this.RadioButton128.Size = new Size(114, 20);
			this.RadioButton128.TabIndex = 15;
			this.RadioButton128.Text = "Impr. couleur";
			//
			//Button447
			//
			this.Button447.Location = new Point(8, 47);
			this.Button447.Name = "Button447";
			this.Button447.Size = new Size(64, 23);
			this.Button447.TabIndex = 2;
			this.Button447.Text = "Fs";
			//
			//Button448
			//
			this.Button448.Location = new Point(76, 47);
			this.Button448.Name = "Button448";
			this.Button448.Size = new Size(64, 23);
			this.Button448.TabIndex = 3;
			this.Button448.Text = "Fi";
			//
			//Button449
			//
			this.Button449.Location = new Point(144, 47);
			this.Button449.Name = "Button449";
			this.Button449.Size = new Size(64, 23);
			this.Button449.TabIndex = 4;
			this.Button449.Text = "A";
			//
			//Button450
			//
			this.Button450.Location = new Point(212, 47);
			this.Button450.Name = "Button450";
			this.Button450.Size = new Size(64, 23);
			this.Button450.TabIndex = 5;
			this.Button450.Text = "B";
			//
			//Button451
			//
			this.Button451.Location = new Point(280, 47);
			this.Button451.Name = "Button451";
			this.Button451.Size = new Size(64, 23);
			this.Button451.TabIndex = 6;
			this.Button451.Text = "C";
			//
			//NumericUpDown105
			//
			this.NumericUpDown105.DecimalPlaces = 2;
			this.NumericUpDown105.Location = new Point(8, 20);
			this.NumericUpDown105.Maximum = 1000000000;
			this.NumericUpDown105.Minimum = -1000000000;
			this.NumericUpDown105.Name = "NumericUpDown105";
			this.NumericUpDown105.Size = new Size(80, 20);
			this.NumericUpDown105.TabIndex = 7;
			//
			//GroupBox120
			//
			this.GroupBox120.Controls.Add(this.NumericUpDown106);
			this.GroupBox120.Controls.Add(this.NumericUpDown107);
			this.GroupBox120.Location = new Point(8, 76);
			this.GroupBox120.Name = "GroupBox120";
			this.GroupBox120.Size = new Size(419, 125);
			this.GroupBox120.TabIndex = 0;
			this.GroupBox120.Text = "";
			//
			//NumericUpDown106
			//
			this.NumericUpDown106.DecimalPlaces = 2;
			this.NumericUpDown106.Location = new Point(8, 20);
			this.NumericUpDown106.Maximum = 1000000000;
			this.NumericUpDown106.Minimum = -1000000000;
			this.NumericUpDown106.Name = "NumericUpDown106";
			this.NumericUpDown106.Size = new Size(80, 20);
			this.NumericUpDown106.TabIndex = 0;
			//
			//NumericUpDown107
			//
			this.NumericUpDown107.DecimalPlaces = 2;
			this.NumericUpDown107.Location = new Point(92, 20);
			this.NumericUpDown107.Maximum = 1000000000;
			this.NumericUpDown107.Minimum = -1000000000;
			this.NumericUpDown107.Name = "NumericUpDown107";
			this.NumericUpDown107.Size = new Size(80, 20);
			this.NumericUpDown107.TabIndex = 1;
			//
			//GroupBox121
			//
			this.GroupBox121.Controls.Add(this.NumericUpDown108);
			this.GroupBox121.Controls.Add(this.Button455);
			this.GroupBox121.Controls.Add(this.Label291);
			this.GroupBox121.Controls.Add(this.Label293);
			this.GroupBox121.Controls.Add(this.Label294);
			this.GroupBox121.Location = new Point(8, 76);
			this.GroupBox121.Name = "GroupBox121";
			this.GroupBox121.Size = new Size(419, 125);
			this.GroupBox121.TabIndex = 1;
			this.GroupBox121.Text = "";
			//
			//NumericUpDown108
			//
			this.NumericUpDown108.DecimalPlaces = 2;
			this.NumericUpDown108.Location = new Point(8, 20);
			this.NumericUpDown108.Maximum = 1000000000;
			this.NumericUpDown108.Minimum = -1000000000;
			this.NumericUpDown108.Name = "NumericUpDown108";
			this.NumericUpDown108.Size = new Size(80, 20);
			this.NumericUpDown108.TabIndex = 0;
			//
			//Button455
			//
			this.Button455.Location = new Point(92, 20);
			this.Button455.Name = "Button455";
			this.Button455.Size = new Size(72, 23);
			this.Button455.TabIndex = 1;
			this.Button455.Text = "Button455";
			this.Button455.Visible = false;
			//
			//Label291
			//
			this.Label291.Location = new Point(168, 20);
			this.Label291.Name = "Label291";
			this.Label291.Size = new Size(54, 16);
			this.Label291.TabIndex = 2;
			this.Label291.Text = "";
			//
			//Label293
			//
			this.Label293.Location = new Point(226, 20);
			this.Label293.Name = "Label293";
			this.Label293.Size = new Size(54, 16);
			this.Label293.TabIndex = 3;
			this.Label293.Text = "";
			//
			//Label294
			//
			this.Label294.Location = new Point(8, 47);
			this.Label294.Name = "Label294";
			this.Label294.Size = new Size(160, 16);
			this.Label294.TabIndex = 4;
			//
			//GroupBox122
			//
			this.GroupBox122.Controls.Add(this.NumericUpDown109);
			this.GroupBox122.Controls.Add(this.Button452);
			this.GroupBox122.Controls.Add(this.Button453);
			this.GroupBox122.Controls.Add(this.Button454);
			this.GroupBox122.Controls.Add(this.Button458);
			this.GroupBox122.Controls.Add(this.Button459);
			this.GroupBox122.Controls.Add(this.Button460);
			this.GroupBox122.Controls.Add(this.Button461);
			this.GroupBox122.Controls.Add(this.Button462);
			this.GroupBox122.Location = new Point(8, 76);
			this.GroupBox122.Name = "GroupBox122";
			this.GroupBox122.Size = new Size(419, 125);
			this.GroupBox122.TabIndex = 2;
			this.GroupBox122.Text = "Coefficients neige";
			this.GroupBox122.Visible = false;
			//
			//NumericUpDown109
			//
			this.NumericUpDown109.DecimalPlaces = 2;
			this.NumericUpDown109.Location = new Point(8, 20);
			this.NumericUpDown109.Maximum = 1000000000;
			this.NumericUpDown109.Minimum = -1000000000;
			this.NumericUpDown109.Name = "NumericUpDown109";
			this.NumericUpDown109.Size = new Size(80, 20);
			this.NumericUpDown109.TabIndex = 0;
			//
			//Button452
			//
			this.Button452.Location = new Point(92, 20);
			this.Button452.Name = "Button452";
			this.Button452.Size = new Size(64, 23);
			this.Button452.TabIndex = 1;
			this.Button452.Text = "Autre =";
			//
			//Button453
			//
			this.Button453.Location = new Point(160, 20);
			this.Button453.Name = "Button453";
			this.Button453.Size = new Size(126, 23);
			this.Button453.TabIndex = 2;
			this.Button453.Text = "versant =";
			//
			//Button454
			//
			this.Button454.Location = new Point(290, 20);
			this.Button454.Name = "Button454";
			this.Button454.Size = new Size(116, 23);
			this.Button454.TabIndex = 3;
			this.Button454.Text = "versant droite=";
			//
			//Button458
			//
			this.Button458.Location = new Point(8, 47);
			this.Button458.Name = "Button458";
			this.Button458.Size = new Size(79, 23);
			this.Button458.TabIndex = 4;
			this.Button458.Text = "Maxi acro=";
			//
			//Button459
			//
			this.Button459.Location = new Point(91, 47);
			this.Button459.Name = "Button459";
			this.Button459.Size = new Size(79, 23);
			this.Button459.TabIndex = 5;
			this.Button459.Text = "Maxi noue=";
			//
			//Button460
			//
			this.Button460.Location = new Point(174, 47);
			this.Button460.Name = "Button460";
			this.Button460.Size = new Size(72, 23);
			this.Button460.TabIndex = 6;
			this.Button460.Text = "Button460";
			this.Button460.Visible = false;
			//
			//Button461
			//
			this.Button461.Location = new Point(250, 47);
			this.Button461.Name = "Button461";
			this.Button461.Size = new Size(72, 23);
			this.Button461.TabIndex = 7;
			this.Button461.Text = "Button461";
			this.Button461.Visible = false;
			//
			//Button462
			//
			this.Button462.Location = new Point(326, 47);
			this.Button462.Name = "Button462";
			this.Button462.Size = new Size(72, 23);
			this.Button462.TabIndex = 8;
			this.Button462.Text = "Button462";
			this.Button462.Visible = false;
			//
			//Button463
			//
			this.Button463.Location = new Point(8, 74);
			this.Button463.Name = "Button463";
			this.Button463.Size = new Size(64, 23);
			this.Button463.TabIndex = 9;
			this.Button463.Text = "ou";
			//
			//Button464
			//
			this.Button464.Location = new Point(76, 74);
			this.Button464.Name = "Button464";
			this.Button464.Size = new Size(64, 23);
			this.Button464.TabIndex = 10;
			this.Button464.Text = "ou";
			//
			//Button465
			//
			this.Button465.Location = new Point(144, 74);
			this.Button465.Name = "Button465";
			this.Button465.Size = new Size(64, 23);
			this.Button465.TabIndex = 11;
			this.Button465.Text = "ou";
			//
			//Button466
			//
			this.Button466.Location = new Point(212, 74);
			this.Button466.Name = "Button466";
			this.Button466.Size = new Size(64, 23);
			this.Button466.TabIndex = 12;
			this.Button466.Text = "ou";
			//
			//Button467
			//
			this.Button467.Location = new Point(280, 74);
			this.Button467.Name = "Button467";
			this.Button467.Size = new Size(64, 23);
			this.Button467.TabIndex = 13;
			this.Button467.Text = "I";
			//
			//Label295
			//
			this.Label295.Location = new Point(348, 74);
			this.Label295.Name = "Label295";
			this.Label295.Size = new Size(24, 16);
			this.Label295.TabIndex = 14;
			this.Label295.Text = "ou";
			//
			//Label296
			//
			this.Label296.Location = new Point(8, 101);
			this.Label296.Name = "Label296";
			this.Label296.Size = new Size(76, 16);
			this.Label296.TabIndex = 15;
			this.Label296.Text = "A sur";
			//
			//Label297
			//
			this.Label297.Location = new Point(88, 101);
			this.Label297.Name = "Label297";
			this.Label297.Size = new Size(104, 16);
			this.Label297.TabIndex = 16;
			this.Label297.Text = "B de";
			//
			//Label298
			//
			this.Label298.Location = new Point(196, 101);
			this.Label298.Name = "Label298";
			this.Label298.Size = new Size(92, 16);
			this.Label298.TabIndex = 17;
			this.Label298.Text = "C sur le reste";
			//
			//GroupBox123
			//
			this.GroupBox123.Controls.Add(this.RadioButton134);
			this.GroupBox123.Controls.Add(this.RadioButton135);
			this.Panel59.Controls.Add(this.Button469);
			this.Panel59.Controls.Add(this.Label284);
			this.GroupBox123.Location = new Point(488, 425);
			this.GroupBox123.Name = "GroupBox123";
			this.GroupBox123.Size = new Size(200, 51);
			this.GroupBox123.TabIndex = 0;
			this.GroupBox123.Text = "Pignon";
			//
			//RadioButton134
			//
			this.RadioButton134.Location = new Point(8, 20);
			this.RadioButton134.Name = "RadioButton134";
			this.RadioButton134.Size = new Size(92, 20);
			this.RadioButton134.TabIndex = 0;
			this.RadioButton134.Text = "Sans pignon";
			this.RadioButton134.Checked = true;
			//
			//RadioButton135
			//
			this.RadioButton135.Location = new Point(102, 20);
			this.RadioButton135.Name = "RadioButton135";
			this.RadioButton135.Size = new Size(92, 20);
			this.RadioButton135.TabIndex = 1;
			this.RadioButton135.Text = "Avec pignon";
			//
			//RadioButton136
			//
			this.RadioButton136.Location = new Point(8, 20);
			this.RadioButton136.Name = "RadioButton136";
			this.RadioButton136.Size = new Size(62, 20);
			this.RadioButton136.TabIndex = 0;
			this.RadioButton136.Text = "Ouvert";
			//
			//RadioButton137
			//
			this.RadioButton137.Location = new Point(72, 20);
			this.RadioButton137.Name = "RadioButton137";
			this.RadioButton137.Size = new Size(58, 20);
			this.RadioButton137.TabIndex = 1;
			this.RadioButton137.Text = "Fermé";
			this.RadioButton137.Checked = true;
			//
			//Button469
			//
			this.Button469.Location = new Point(252, 52);
			this.Button469.Name = "Button469";
			this.Button469.Size = new Size(72, 23);
			this.Button469.TabIndex = 4;
			this.Button469.Text = "Aide";
			//
			//Label284
			//
			this.Label284.Location = new Point(16, 79);
			this.Label284.Name = "Label284";
			this.Label284.Size = new Size(104, 16);
			this.Label284.TabIndex = 5;
			this.Label284.Text = "BATIMENT Hauteur";
			//
			//GroupBox22
			//
			this.GroupBox22.Controls.Add(this.RadioButton136);
			this.GroupBox22.Controls.Add(this.RadioButton137);
			this.GroupBox22.Location = new Point(348, 425);
			this.GroupBox22.Name = "GroupBox22";
			this.GroupBox22.Size = new Size(136, 51);
			this.GroupBox22.TabIndex = 2;
			this.GroupBox22.Text = "Bâtiment";
			//
			//Panel59
			//
			this.Panel59.Controls.Add(this.Button470);
			this.Panel59.Controls.Add(this.Button474);
			this.Panel59.Controls.Add(this.Label299);
			this.Panel59.Controls.Add(this.Label300);
			this.Panel59.Controls.Add(this.CheckBox56);
			this.Panel59.Controls.Add(this.CheckBox57);
			this.Panel59.Controls.Add(this.Button471);
			this.Panel59.Controls.Add(this.Button472);
			this.Panel59.Controls.Add(this.Button473);
			this.Panel59.Controls.Add(this.Button475);
			this.Panel59.Controls.Add(this.Button476);
			this.Panel59.Controls.Add(this.Label305);
			this.Panel59.BorderStyle = BorderStyle.FixedSingle;
			this.Panel59.Location = new Point(104, 64);
			this.Panel59.Name = "Panel59";
			this.Panel59.Size = new Size(648, 165);
			this.Panel59.TabIndex = 15;
			this.Panel59.Visible = false;
			//
			//Button470
			//
			this.Button470.Location = new Point(336, 8);
			this.Button470.Name = "Button470";
			this.Button470.Size = new Size(230, 23);
			this.Button470.TabIndex = 1;
			this.Button470.Text = "BARRE où il faut RAJOUTER un NOEUD";
			//
			//Button474
			//
			this.Button474.Location = new Point(8, 107);
			this.Button474.Name = "Button474";
			this.Button474.Size = new Size(142, 23);
			this.Button474.TabIndex = 2;
			this.Button474.Text = "Distribution charges";
			//
			//Label299
			//
			this.Label299.Location = new Point(154, 107);
			this.Label299.Name = "Label299";
			this.Label299.Size = new Size(54, 16);
			this.Label299.TabIndex = 3;
			this.Label299.Text = "";
			//
			//Label300
			//
			this.Label300.Location = new Point(212, 107);
			this.Label300.Name = "Label300";
			this.Label300.Size = new Size(54, 16);
			this.Label300.TabIndex = 4;
			this.Label300.Text = "";
			//
			//CheckBox56
			//
			this.CheckBox56.Location = new Point(270, 107);
			this.CheckBox56.Name = "CheckBox56";
			this.CheckBox56.Size = new Size(107, 20);
			this.CheckBox56.TabIndex = 5;
			this.CheckBox56.Text = "Traits fins";
			//
			//CheckBox57
			//
			this.CheckBox57.Location = new Point(381, 107);
			this.CheckBox57.Name = "CheckBox57";
			this.CheckBox57.Size = new Size(107, 20);
			this.CheckBox57.TabIndex = 6;
			this.CheckBox57.Text = "Traits fins";
			//
			//Label301
			//
			this.Label301.Location = new Point(313, 35);
			this.Label301.Name = "Label301";
			this.Label301.Size = new Size(160, 16);
			this.Label301.TabIndex = 7;
			//
			//Label302
			//
			this.Label302.Location = new Point(8, 35);
			this.Label302.Name = "Label302";
			this.Label302.Size = new Size(160, 16);
			this.Label302.TabIndex = 8;
			//
			//Label303
			//
			this.Label303.Location = new Point(160, 35);
			this.Label303.Name = "Label303";
			this.Label303.Size = new Size(24, 16);
			this.Label303.TabIndex = 3;
			this.Label303.Text = "/";
			//
			//Button471
			//
			this.Button471.Location = new Point(492, 107);
			this.Button471.Name = "Button471";
			this.Button471.Size = new Size(72, 23);
			this.Button471.TabIndex = 7;
			this.Button471.Text = "Supprimer";
			//
			//Label304
			//
			this.Label304.Location = new Point(8, 279);
			this.Label304.Name = "Label304";
			this.Label304.Size = new Size(160, 16);
			this.Label304.TabIndex = 11;
			//
			//Button472
			//
			this.Button472.Location = new Point(568, 107);
			this.Button472.Name = "Button472";
			this.Button472.Size = new Size(72, 23);
			this.Button472.TabIndex = 8;
			this.Button472.Text = "JARRET";
			//
			//Button473
			//
			this.Button473.Location = new Point(8, 134);
			this.Button473.Name = "Button473";
			this.Button473.Size = new Size(72, 23);
			this.Button473.TabIndex = 9;
			this.Button473.Text = "CLE";
			//
			//Button475
			//
			this.Button475.Location = new Point(84, 134);
			this.Button475.Name = "Button475";
			this.Button475.Size = new Size(72, 23);
			this.Button475.TabIndex = 10;
			this.Button475.Text = "CONTREV.";
			//
			//Button476
			//
			this.Button476.Location = new Point(160, 134);
			this.Button476.Name = "Button476";
			this.Button476.Size = new Size(72, 23);
			this.Button476.TabIndex = 11;
			this.Button476.Text = "PIEDS";
			//
			//Button477
			//
			this.Button477.Location = new Point(465, 20);
			this.Button477.Name = "Button477";
			this.Button477.Size = new Size(64, 23);
			this.Button477.TabIndex = 3;
			this.Button477.Text = "NGaccu2";
			//
			//Button478
			//
			this.Button478.Location = new Point(533, 20);
			this.Button478.Name = "Button478";
			this.Button478.Size = new Size(64, 23);
			this.Button478.TabIndex = 4;
			this.Button478.Text = "NGaccu3";
			//
			//Button479
			//
			this.Button479.Location = new Point(601, 20);
			this.Button479.Name = "Button479";
			this.Button479.Size = new Size(72, 23);
			this.Button479.TabIndex = 5;
			this.Button479.Text = "Fin neige";
			//
			//Label305
			//
			this.Label305.Location = new Point(236, 134);
			this.Label305.Name = "Label305";
			this.Label305.Size = new Size(54, 16);
			this.Label305.TabIndex = 12;
			this.Label305.Text = "";
			//
			//Button480
			//
			this.Button480.Location = new Point(426, 270);
			this.Button480.Name = "Button480";
			this.Button480.Size = new Size(300, 23);
			this.Button480.TabIndex = 13;
			this.Button480.Text = "1er NOEUD pour un DEPLACEMENT DIFFERENTIEL";
			//
			//Panel1
			//
			this.Panel1.Dock = DockStyle.Fill;
			this.Panel1.Controls.Add(this.Panel44);
			this.Panel1.Controls.Add(this.Panel43);
			this.Panel1.Controls.Add(this.Panel37);
			this.Panel1.Controls.Add(this.Panel46);
			this.Panel1.Controls.Add(this.Panel47);
			this.Panel1.Controls.Add(this.Panel48);
			this.Panel1.Controls.Add(this.Panel49);
			this.Panel1.Controls.Add(this.Panel50);
			this.Panel1.Controls.Add(this.Panel60);
			this.Panel1.Controls.Add(this.Panel29);
			this.Panel1.Controls.Add(this.Panel22);
			this.Panel1.Controls.Add(this.Panel24);
			this.Panel1.Controls.Add(this.Panel35);
			this.Panel1.Controls.Add(this.Panel54);
			this.Panel1.Controls.Add(this.Panel55);
			this.Panel1.Controls.Add(this.Panel45);
			this.Panel1.Controls.Add(this.Panel59);
			this.Panel1.Controls.Add(this.Panel34);
			this.Panel1.Controls.Add(this.Panel19);
			this.Panel1.Controls.Add(this.Panel21);
			this.Panel1.Controls.Add(this.Panel14);
			this.Panel1.Controls.Add(this.Panel56);
			this.Panel1.Controls.Add(this.Panel38);
			this.Panel1.Controls.Add(this.Panel30);
			this.Panel1.Controls.Add(this.Panel7);
			this.Panel1.Controls.Add(this.Panel41);
			this.Panel1.Controls.Add(this.Panel12);
			this.Panel1.Controls.Add(this.Panel32);
			this.Panel1.Controls.Add(this.Panel36);
			this.Panel1.Controls.Add(this.Panel39);
			this.Panel1.Controls.Add(this.Panel52);
			this.Panel1.Controls.Add(this.Panel58);
			this.Panel1.Controls.Add(this.Panel61);
			this.Panel1.Controls.Add(this.Panel57);
			this.Panel1.Controls.Add(this.Panel3);
			this.Panel1.Controls.Add(this.Panel2);
			this.Panel1.Controls.Add(this.Panel17);
			this.Panel1.Controls.Add(this.PictureBox16);
			this.Panel1.Controls.Add(this.Panel16);
			this.Panel1.Controls.Add(this.Panel10);
			this.Panel1.Controls.Add(this.Panel13);
			this.Panel1.Controls.Add(this.Panel15);
			this.Panel1.Controls.Add(this.Panel18);
			this.Panel1.Controls.Add(this.Panel42);
			this.Panel1.Controls.Add(this.Panel25);
			this.Panel1.Controls.Add(this.Panel28);
			this.Panel1.Controls.Add(this.Panel8);
			this.Panel1.Controls.Add(this.Panel27);
			this.Panel1.Controls.Add(this.Panel26);
			this.Panel1.Controls.Add(this.Panel53);
			this.Panel1.Controls.Add(this.Panel31);
			this.Panel1.Controls.Add(this.Panel33);
			this.Panel1.Controls.Add(this.Panel62);
			this.Panel1.Controls.Add(this.Panel4);
			this.Panel1.Controls.Add(this.Panel5);
			this.Panel1.Controls.Add(this.Panel6);
			this.Panel1.Controls.Add(this.Panel9);
			this.Panel1.Controls.Add(this.Panel11);
			this.Panel1.Controls.Add(this.RichTextBox2);
			this.Panel1.Controls.Add(this.Panel20);
			this.Panel1.Controls.Add(this.PictureBox68);
			this.Panel1.Controls.Add(this.NumericUpDown1);
			this.Panel1.Controls.Add(this.RadioButton1);
			this.Panel1.Controls.Add(this.TextBox3);
			this.Panel1.Controls.Add(this.Button226);
			this.Panel1.Controls.Add(this.Button227);
			this.Panel1.Controls.Add(this.GroupBox36);
			this.Panel1.Controls.Add(this.GroupBox87);
			this.Panel1.Controls.Add(this.Button1);
			this.Panel1.Controls.Add(this.GroupBox1);
			this.Panel1.Controls.Add(this.GroupBox2);
			this.Panel1.Controls.Add(this.GroupBox3);
			this.Panel1.Controls.Add(this.GroupBox4);
			this.Panel1.Controls.Add(this.Button48);
			this.Panel1.Controls.Add(this.Button77);
			this.Panel1.Controls.Add(this.RadioButton61);
			this.Panel1.Controls.Add(this.PictureBox60);
			this.Panel1.Controls.Add(this.GroupBox42);
			this.Panel1.Controls.Add(this.Button198);
			this.Panel1.Controls.Add(this.Button115);
			this.Panel1.Controls.Add(this.Button116);
			this.Panel1.Controls.Add(this.Button117);
			this.Panel1.Controls.Add(this.Button118);
			this.Panel1.Controls.Add(this.Button119);
			this.Panel1.Controls.Add(this.Button126);
			this.Panel1.Controls.Add(this.Button75);
			this.Panel1.Controls.Add(this.Button127);
			this.Panel1.Controls.Add(this.Button132);
			this.Panel1.Controls.Add(this.RichTextBox1);
			this.Panel1.Controls.Add(this.Button422);
			this.Panel1.Controls.Add(this.GroupBox124);
			this.Panel1.Controls.Add(this.Button246);
			this.Panel1.Controls.Add(this.Button2);
			this.Panel1.Controls.Add(this.RadioButton2);
			this.Panel1.Controls.Add(this.Button3);
			this.Panel1.Controls.Add(this.PictureBox4);
			this.Panel1.Controls.Add(this.Button13);
			this.Panel1.Controls.Add(this.Button14);
			this.Panel1.Controls.Add(this.Button15);
			this.Panel1.Controls.Add(this.Button16);
			this.Panel1.Controls.Add(this.Button17);
			this.Panel1.Controls.Add(this.Button18);
			this.Panel1.Controls.Add(this.Button19);
			this.Panel1.Controls.Add(this.Button20);
			this.Panel1.Controls.Add(this.Button21);
			this.Panel1.Controls.Add(this.Button22);
			this.Panel1.Controls.Add(this.Button23);
			this.Panel1.Controls.Add(this.Button24);
			this.Panel1.Controls.Add(this.Button25);
			this.Panel1.Controls.Add(this.Button26);
			this.Panel1.Controls.Add(this.Button27);
			this.Panel1.Controls.Add(this.Button28);
			this.Panel1.Controls.Add(this.Button29);
			this.Panel1.Controls.Add(this.Button30);
			this.Panel1.Controls.Add(this.Button31);
			this.Panel1.Controls.Add(this.Button32);
			this.Panel1.Controls.Add(this.Button38);
			this.Panel1.Controls.Add(this.Button39);
			this.Panel1.Controls.Add(this.Button40);
			this.Panel1.Controls.Add(this.Button41);
			this.Panel1.Controls.Add(this.Button42);
			this.Panel1.Controls.Add(this.Button43);
			this.Panel1.Controls.Add(this.Button44);
			this.Panel1.Controls.Add(this.Button45);
			this.Panel1.Controls.Add(this.Button46);
			this.Panel1.Controls.Add(this.Button47);
			this.Panel1.Controls.Add(this.Button49);
			this.Panel1.Controls.Add(this.Button50);
			this.Panel1.Controls.Add(this.Button51);
			this.Panel1.Controls.Add(this.Button52);
			this.Panel1.Controls.Add(this.Button53);
			this.Panel1.Controls.Add(this.Button54);
			this.Panel1.Controls.Add(this.Button55);
			this.Panel1.Controls.Add(this.Button56);
			this.Panel1.Controls.Add(this.Button57);
			this.Panel1.Controls.Add(this.Button58);
			this.Panel1.Controls.Add(this.Button61);
			this.Panel1.Controls.Add(this.Button62);
			this.Panel1.Controls.Add(this.Button74);
			this.Panel1.Controls.Add(this.Button76);
			this.Panel1.Controls.Add(this.Button79);
			this.Panel1.Controls.Add(this.Button80);
			this.Panel1.Controls.Add(this.Button81);
			this.Panel1.Controls.Add(this.Button85);
			this.Panel1.Controls.Add(this.Button86);
			this.Panel1.Controls.Add(this.Button87);
			this.Panel1.Controls.Add(this.Button88);
			this.Panel1.Controls.Add(this.Button89);
			this.Panel1.Controls.Add(this.Button90);
			this.Panel1.Controls.Add(this.Button104);
			this.Panel1.Controls.Add(this.Button107);
			this.Panel1.Controls.Add(this.Button109);
			this.Panel1.Controls.Add(this.Button113);
			this.Panel1.Controls.Add(this.Button424);
			this.Panel1.Controls.Add(this.Button114);
			this.Panel1.Controls.Add(this.PictureBox1);
			this.Panel1.Name = "Panel1";
			this.Panel1.Size = new Size(1250, 958);
			this.Panel1.TabIndex = 0;
			//
			//NumericUpDown1
			//
			this.NumericUpDown1.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.NumericUpDown1.DecimalPlaces = 2;
			this.NumericUpDown1.Location = new Point(1193, 710);
			this.NumericUpDown1.Maximum = 1000000000;
			this.NumericUpDown1.Minimum = -1000000000;
			this.NumericUpDown1.Name = "NumericUpDown1";
			this.NumericUpDown1.Size = new Size(55, 20);
			this.NumericUpDown1.TabIndex = 16;
			//
			//NumericUpDown10
			//
			this.NumericUpDown10.DecimalPlaces = 2;
			this.NumericUpDown10.Location = new Point(8, 20);
			this.NumericUpDown10.Maximum = 1000000000;
			this.NumericUpDown10.Minimum = -1000000000;
			this.NumericUpDown10.Name = "NumericUpDown10";
			this.NumericUpDown10.Size = new Size(80, 20);
			this.NumericUpDown10.TabIndex = 0;
			//
			//NumericUpDown11
			//
			this.NumericUpDown11.DecimalPlaces = 2;
			this.NumericUpDown11.Location = new Point(92, 20);
			this.NumericUpDown11.Maximum = 1000000000;
			this.NumericUpDown11.Minimum = -1000000000;
			this.NumericUpDown11.Name = "NumericUpDown11";
			this.NumericUpDown11.Size = new Size(80, 20);
			this.NumericUpDown11.TabIndex = 1;
			//
			//Button67
			//
			this.Button67.Location = new Point(176, 20);
			this.Button67.Name = "Button67";
			this.Button67.Size = new Size(64, 23);
			this.Button67.TabIndex = 2;
			this.Button67.Text = "PLAN";
			this.Button67.Click += this.Button67_Click;
			//
			//NumericUpDown12
			//
			this.NumericUpDown12.DecimalPlaces = 2;
			this.NumericUpDown12.Location = new Point(8, 20);
			this.NumericUpDown12.Maximum = 1000000000;
			this.NumericUpDown12.Minimum = -1000000000;
			this.NumericUpDown12.Name = "NumericUpDown12";
			this.NumericUpDown12.Size = new Size(80, 20);
			this.NumericUpDown12.TabIndex = 0;
			//
			//Button70
			//
			this.Button70.Location = new Point(92, 20);
			this.Button70.Name = "Button70";
			this.Button70.Size = new Size(64, 23);
			this.Button70.TabIndex = 1;
			this.Button70.Text = "LONG";
			this.Button70.Click += this.Button70_Click;
			//
			//NumericUpDown13
			//
			this.NumericUpDown13.DecimalPlaces = 2;
			this.NumericUpDown13.Location = new Point(160, 20);
			this.NumericUpDown13.Maximum = 1000000000;
			this.NumericUpDown13.Minimum = -1000000000;
			this.NumericUpDown13.Name = "NumericUpDown13";
			this.NumericUpDown13.Size = new Size(80, 20);
			this.NumericUpDown13.TabIndex = 2;
			//
			//NumericUpDown14
			//
			this.NumericUpDown14.DecimalPlaces = 2;
			this.NumericUpDown14.Location = new Point(8, 20);
			this.NumericUpDown14.Maximum = 1000000000;
			this.NumericUpDown14.Minimum = -1000000000;
			this.NumericUpDown14.Name = "NumericUpDown14";
			this.NumericUpDown14.Size = new Size(80, 20);
			this.NumericUpDown14.TabIndex = 0;
			//
			//Button73
			//
			this.Button73.Location = new Point(92, 20);
			this.Button73.Name = "Button73";
			this.Button73.Size = new Size(64, 23);
			this.Button73.TabIndex = 1;
			this.Button73.Text = "TRANS";
			this.Button73.Click += this.Button73_Click;
			//
			//NumericUpDown16
			//
			this.NumericUpDown16.DecimalPlaces = 2;
			this.NumericUpDown16.Location = new Point(160, 20);
			this.NumericUpDown16.Maximum = 1000000000;
			this.NumericUpDown16.Minimum = -1000000000;
			this.NumericUpDown16.Name = "NumericUpDown16";
			this.NumericUpDown16.Size = new Size(80, 20);
			this.NumericUpDown16.TabIndex = 2;
			//
			//RadioButton1
			//
			this.RadioButton1.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.RadioButton1.Location = new Point(1136, 662);
			this.RadioButton1.Name = "RadioButton1";
			this.RadioButton1.Size = new Size(55, 20);
			this.RadioButton1.TabIndex = 17;
			this.RadioButton1.Text = "Points";
			this.RadioButton1.CheckedChanged += this.RadioButton1_CheckedChanged;
			//
			//RadioButton10
			//
			this.RadioButton10.Location = new Point(6, 15);
			this.RadioButton10.Name = "RadioButton10";
			this.RadioButton10.Size = new Size(70, 20);
			this.RadioButton10.TabIndex = 18;
			this.RadioButton10.Text = "Cotes 3D";
			this.RadioButton10.CheckedChanged += this.RadioButton10_CheckedChanged;
			//
			//RadioButton11
			//
			this.RadioButton11.Location = new Point(6, 15);
			this.RadioButton11.Name = "RadioButton11";
			this.RadioButton11.Size = new Size(70, 20);
			this.RadioButton11.TabIndex = 19;
			this.RadioButton11.Text = "3D plein";
			this.RadioButton11.CheckedChanged += this.RadioButton11_CheckedChanged;
			//
			//RadioButton14
			//
			this.RadioButton14.Location = new Point(6, 15);
			this.RadioButton14.Name = "RadioButton14";
			this.RadioButton14.Size = new Size(70, 20);
			this.RadioButton14.TabIndex = 20;
			this.RadioButton14.Text = "2D plein";
			this.RadioButton14.CheckedChanged += this.RadioButton14_CheckedChanged;
			//
			//TextBox3
			//
			this.TextBox3.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.TextBox3.Location = new Point(1136, 710);
			this.TextBox3.Name = "TextBox3";
			this.TextBox3.Size = new Size(55, 20);
			this.TextBox3.TabIndex = 21;
			this.TextBox3.Text = "2000";
			//
			//Button226
			//
			this.Button226.Location = new Point(569, 28);
			this.Button226.Name = "Button226";
			this.Button226.Size = new Size(41, 23);
			this.Button226.TabIndex = 22;
			this.Button226.Text = "Rien";
			this.ToolTip1.SetToolTip(this.Button226, "Cliquer sur 1 LIGNE pour PRENDRE la COULEUR à CACHER");
			//
			//Button227
			//
			this.Button227.Location = new Point(614, 28);
			this.Button227.Name = "Button227";
			this.Button227.Size = new Size(41, 23);
			this.Button227.TabIndex = 23;
			this.Button227.Text = "Rien";
			this.ToolTip1.SetToolTip(this.Button227, "Cliquer sur 1 LIGNE pour PRENDRE la SEULE COULEUR à VOIR");
			//
			//Button141
			//
			this.Button141.Location = new Point(8, 60);
			this.Button141.Name = "Button141";
			this.Button141.Size = new Size(50, 23);
			this.Button141.TabIndex = 24;
			this.Button141.Text = "O K";
			this.ToolTip1.SetToolTip(this.Button141, "Cliquer sur AUTRE POINT de REPETITION");
			//
			//GroupBox36
			//
			this.GroupBox36.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.GroupBox36.Controls.Add(this.Button142);
			this.GroupBox36.Location = new Point(1136, 64);
			this.GroupBox36.Name = "GroupBox36";
			this.GroupBox36.Size = new Size(112, 45);
			this.GroupBox36.TabIndex = 25;
			this.GroupBox36.Text = "Barres";
			//
			//Button142
			//
			this.Button142.Location = new Point(4, 16);
			this.Button142.Name = "Button142";
			this.Button142.Size = new Size(104, 23);
			this.Button142.TabIndex = 0;
			this.Button142.Text = "BARRES";
			//
			//Panel19
			//
			this.Panel19.Controls.Add(this.Label51);
			this.Panel19.Controls.Add(this.Button143);
			this.Panel19.Controls.Add(this.Button144);
			this.Panel19.Controls.Add(this.Button145);
			this.Panel19.Controls.Add(this.Button146);
			this.Panel19.Controls.Add(this.Button147);
			this.Panel19.Controls.Add(this.GroupBox43);
			this.Panel19.Controls.Add(this.CheckBox24);
			this.Panel19.BorderStyle = BorderStyle.FixedSingle;
			this.Panel19.Location = new Point(104, 64);
			this.Panel19.Name = "Panel19";
			this.Panel19.Size = new Size(456, 91);
			this.Panel19.TabIndex = 26;
			this.Panel19.Visible = false;
			//
			//Label51
			//
			this.Label51.Location = new Point(8, 8);
			this.Label51.Name = "Label51";
			this.Label51.Size = new Size(48, 16);
			this.Label51.TabIndex = 0;
			this.Label51.Text = "";
			//
			//Button143
			//
			this.Button143.Location = new Point(60, 8);
			this.Button143.Name = "Button143";
			this.Button143.Size = new Size(104, 23);
			this.Button143.TabIndex = 1;
			this.Button143.Text = "Nouvelle barre";
			//
			//Button144
			//
			this.Button144.Location = new Point(168, 8);
			this.Button144.Name = "Button144";
			this.Button144.Size = new Size(64, 23);
			this.Button144.TabIndex = 2;
			this.Button144.Text = "QUITTER";
			//
			//Button145
			//
			this.Button145.Location = new Point(236, 8);
			this.Button145.Name = "Button145";
			this.Button145.Size = new Size(66, 23);
			this.Button145.TabIndex = 3;
			this.Button145.Text = "Découpes";
			//
			//Button146
			//
			this.Button146.Location = new Point(306, 8);
			this.Button146.Name = "Button146";
			this.Button146.Size = new Size(66, 23);
			this.Button146.TabIndex = 4;
			this.Button146.Text = "MODIFIER";
			//
			//Button147
			//
			this.Button147.Location = new Point(376, 8);
			this.Button147.Name = "Button147";
			this.Button147.Size = new Size(72, 23);
			this.Button147.TabIndex = 5;
			this.Button147.Text = "Supprimer";
			//
			//Panel20
			//
			this.Panel20.Controls.Add(this.CheckBox1);
			this.Panel20.Controls.Add(this.CheckBox2);
			this.Panel20.Controls.Add(this.GroupBox37);
			this.Panel20.Controls.Add(this.GroupBox38);
			this.Panel20.Controls.Add(this.GroupBox39);
			this.Panel20.Controls.Add(this.GroupBox40);
			this.Panel20.Controls.Add(this.Button265);
			this.Panel20.Controls.Add(this.GroupBox81);
			this.Panel20.Controls.Add(this.GroupBox82);
			this.Panel20.Controls.Add(this.Button532);
			this.Panel20.Controls.Add(this.GroupBox140);
			this.Panel21.Controls.Add(this.Button154);
			this.Panel20.Controls.Add(this.GroupBox46);
			this.Panel20.Controls.Add(this.GroupBox47);
			this.Panel20.Controls.Add(this.Button243);
			this.Panel20.Controls.Add(this.Button156);
			this.Panel20.Controls.Add(this.CheckBox22);
			this.Panel20.Controls.Add(this.NumericUpDown64);
			this.Panel20.Controls.Add(this.GroupBox74);
			this.Panel20.Controls.Add(this.CheckBox40);
			this.Panel20.Controls.Add(this.CheckBox42);
			this.Panel20.Controls.Add(this.Button251);
			this.Panel20.Controls.Add(this.Button249);
			this.Panel20.Controls.Add(this.Button264);
			this.Panel20.Controls.Add(this.Button533);
			this.Panel20.Controls.Add(this.Button535);
			this.Panel20.Controls.Add(this.Label54);
			this.Panel20.BorderStyle = BorderStyle.FixedSingle;
			this.Panel20.Location = new Point(104, 64);
			this.Panel20.Name = "Panel20";
			this.Panel20.Size = new Size(911, 546);
			this.Panel20.TabIndex = 27;
			this.Panel20.Visible = false;
			//
			//CheckBox1
			//
			this.CheckBox1.Location = new Point(8, 8);
			this.CheckBox1.Name = "CheckBox1";
			this.CheckBox1.Size = new Size(120, 20);
			this.CheckBox1.TabIndex = 0;
			this.CheckBox1.Text = "Catalogue acier";
			//
			//CheckBox2
			//
			this.CheckBox2.Location = new Point(132, 8);
			this.CheckBox2.Name = "CheckBox2";
			this.CheckBox2.Size = new Size(107, 20);
			this.CheckBox2.TabIndex = 1;
			this.CheckBox2.Text = "Autre matière";
			//
			//GroupBox37
			//
			this.GroupBox37.Controls.Add(this.NumericUpDown2);
			this.GroupBox37.Controls.Add(this.Label52);
			this.GroupBox37.Controls.Add(this.TextBox7);
			this.GroupBox37.Location = new Point(243, 8);
			this.GroupBox37.Name = "GroupBox37";
			this.GroupBox37.Size = new Size(252, 48);
			this.GroupBox37.TabIndex = 2;
			this.GroupBox37.Text = "Profil du catalogue";
			this.GroupBox37.Visible = false;
			//
			//NumericUpDown2
			//
			this.NumericUpDown2.Location = new Point(8, 20);
			this.NumericUpDown2.Maximum = 1000000000;
			this.NumericUpDown2.Minimum = -1000000000;
			this.NumericUpDown2.Name = "NumericUpDown2";
			this.NumericUpDown2.Size = new Size(80, 20);
			this.NumericUpDown2.TabIndex = 0;
			//
			//Label52
			//
			this.Label52.Location = new Point(92, 20);
			this.Label52.Name = "Label52";
			this.Label52.Size = new Size(48, 16);
			this.Label52.TabIndex = 1;
			this.Label52.Text = "Nom";
			//
			//TextBox7
			//
			this.TextBox7.Location = new Point(144, 20);
			this.TextBox7.Name = "TextBox7";
			this.TextBox7.Size = new Size(100, 20);
			this.TextBox7.TabIndex = 2;
			//
			//GroupBox38
			//
			this.GroupBox38.Controls.Add(this.NumericUpDown47);
			this.GroupBox38.Controls.Add(this.Label76);
			this.GroupBox38.Controls.Add(this.Label77);
			this.GroupBox38.Controls.Add(this.NumericUpDown48);
			this.GroupBox38.Controls.Add(this.NumericUpDown32);
			this.GroupBox38.Controls.Add(this.Label53);
			this.GroupBox38.Controls.Add(this.Button148);
			this.GroupBox38.Controls.Add(this.Button149);
			this.GroupBox38.Controls.Add(this.NumericUpDown33);
			this.GroupBox38.Location = new Point(243, 8);
			this.GroupBox38.Name = "GroupBox38";
			this.GroupBox38.Size = new Size(335, 126);
			this.GroupBox38.TabIndex = 3;
			this.GroupBox38.Text = "Profil autre matière";
			this.GroupBox38.Visible = false;
			//
			//NumericUpDown47
			//
			this.NumericUpDown47.DecimalPlaces = 2;
			this.NumericUpDown47.Location = new Point(8, 20);
			this.NumericUpDown47.Maximum = 1000000000;
			this.NumericUpDown47.Minimum = -1000000000;
			this.NumericUpDown47.Name = "NumericUpDown47";
			this.NumericUpDown47.Size = new Size(80, 20);
			this.NumericUpDown47.TabIndex = 0;
			//
			//Label76
			//
			this.Label76.Location = new Point(92, 20);
			this.Label76.Name = "Label76";
			this.Label76.Size = new Size(50, 16);
			this.Label76.TabIndex = 1;
			this.Label76.Text = "Largeur";
			//
			//Label77
			//
			this.Label77.Location = new Point(144, 20);
			this.Label77.Name = "Label77";
			this.Label77.Size = new Size(50, 16);
			this.Label77.TabIndex = 2;
			this.Label77.Text = "Hauteur";
			//
			//NumericUpDown48
			//
			this.NumericUpDown48.DecimalPlaces = 2;
			this.NumericUpDown48.Location = new Point(196, 20);
			this.NumericUpDown48.Maximum = 1000000000;
			this.NumericUpDown48.Minimum = -1000000000;
			this.NumericUpDown48.Name = "NumericUpDown48";
			this.NumericUpDown48.Size = new Size(80, 20);
			this.NumericUpDown48.TabIndex = 3;
			//
			//NumericUpDown32
			//
			this.NumericUpDown32.DecimalPlaces = 2;
			this.NumericUpDown32.Location = new Point(8, 44);
			this.NumericUpDown32.Maximum = 1000000000;
			this.NumericUpDown32.Minimum = -1000000000;
			this.NumericUpDown32.Name = "NumericUpDown32";
			this.NumericUpDown32.Size = new Size(80, 20);
			this.NumericUpDown32.TabIndex = 4;
			//
			//Label53
			//
			this.Label53.Location = new Point(92, 44);
			this.Label53.Name = "Label53";
			this.Label53.Size = new Size(50, 16);
			this.Label53.TabIndex = 5;
			this.Label53.Text = "Densité";
			//
			//Button148
			//
			this.Button148.Location = new Point(144, 44);
			this.Button148.Name = "Button148";
			this.Button148.Size = new Size(72, 23);
			this.Button148.TabIndex = 6;
			this.Button148.Text = "QUITTER";
			//
			//Button149
			//
			this.Button149.Location = new Point(8, 71);
			this.Button149.Name = "Button149";
			this.Button149.Size = new Size(217, 23);
			this.Button149.TabIndex = 7;
			this.Button149.Text = "DEBUT NOUVELLE POSITION barre n°";
			//
			//Label54
			//
			this.Label54.Location = new Point(580, 16);
			this.Label54.Name = "Label54";
			this.Label54.Size = new Size(200, 16);
			this.Label54.TabIndex = 8;
			this.Label54.Text = "Saisie BARRE N°";
			//
			//NumericUpDown33
			//
			this.NumericUpDown33.DecimalPlaces = 2;
			this.NumericUpDown33.Location = new Point(8, 98);
			this.NumericUpDown33.Maximum = 1000000000;
			this.NumericUpDown33.Minimum = -1000000000;
			this.NumericUpDown33.Name = "NumericUpDown33";
			this.NumericUpDown33.Size = new Size(80, 20);
			this.NumericUpDown33.TabIndex = 9;
			//
			//GroupBox39
			//
			this.GroupBox39.Controls.Add(this.Label55);
			this.GroupBox39.Location = new Point(499, 8);
			this.GroupBox39.Name = "GroupBox39";
			this.GroupBox39.Size = new Size(68, 44);
			this.GroupBox39.TabIndex = 4;
			this.GroupBox39.Text = "";
			//
			//Label55
			//
			this.Label55.Location = new Point(8, 20);
			this.Label55.Name = "Label55";
			this.Label55.Size = new Size(48, 16);
			this.Label55.TabIndex = 0;
			this.Label55.Text = "";
			//
			//GroupBox40
			//
			this.GroupBox40.Controls.Add(this.Button150);
			this.GroupBox40.Controls.Add(this.Button151);
			this.GroupBox40.Controls.Add(this.RadioButton31);
			this.GroupBox40.Controls.Add(this.RadioButton32);
			this.GroupBox40.Controls.Add(this.RadioButton33);
			this.GroupBox40.Controls.Add(this.RadioButton34);
			this.GroupBox40.Controls.Add(this.RadioButton35);
			this.GroupBox40.Controls.Add(this.RadioButton36);
			this.GroupBox40.Controls.Add(this.PictureBox39);
			this.GroupBox40.Controls.Add(this.PictureBox40);
			this.GroupBox40.Controls.Add(this.PictureBox41);
			this.GroupBox40.Controls.Add(this.PictureBox42);
			this.GroupBox40.Controls.Add(this.PictureBox43);
			this.GroupBox40.Controls.Add(this.PictureBox44);
			this.GroupBox40.Controls.Add(this.PictureBox45);
			this.GroupBox40.Controls.Add(this.PictureBox46);
			this.GroupBox40.Controls.Add(this.PictureBox47);
			this.GroupBox40.Controls.Add(this.PictureBox48);
			this.GroupBox40.Controls.Add(this.PictureBox49);
			this.GroupBox40.Location = new Point(8, 60);
			this.GroupBox40.Name = "GroupBox40";
			this.GroupBox40.Size = new Size(657, 155);
			this.GroupBox40.TabIndex = 5;
			this.GroupBox40.Text = "Barre";
			//
			//Button150
			//
			this.Button150.Location = new Point(8, 20);
			this.Button150.Name = "Button150";
			this.Button150.Size = new Size(116, 23);
			this.Button150.TabIndex = 0;
			this.Button150.Text = "Valider la barre";
			//
			//Button151
			//
			this.Button151.Location = new Point(128, 20);
			this.Button151.Name = "Button151";
			this.Button151.Size = new Size(124, 23);
			this.Button151.TabIndex = 1;
			this.Button151.Text = "AUTRE BARRE IDEM";
			//
			//RadioButton31
			//
			this.RadioButton31.Location = new Point(256, 20);
			this.RadioButton31.Name = "RadioButton31";
			this.RadioButton31.Size = new Size(99, 20);
			this.RadioButton31.TabIndex = 2;
			this.RadioButton31.Text = "Orange";
			this.RadioButton31.Checked = true;
			//
			//RadioButton32
			//
			this.RadioButton32.Location = new Point(359, 20);
			this.RadioButton32.Name = "RadioButton32";
			this.RadioButton32.Size = new Size(107, 20);
			this.RadioButton32.TabIndex = 3;
			this.RadioButton32.Text = "Vert";
			//
			//RadioButton33
			//
			this.RadioButton33.Location = new Point(470, 20);
			this.RadioButton33.Name = "RadioButton33";
			this.RadioButton33.Size = new Size(107, 20);
			this.RadioButton33.TabIndex = 4;
			this.RadioButton33.Text = "Cyan";
			//
			//RadioButton34
			//
			this.RadioButton34.Location = new Point(8, 47);
			this.RadioButton34.Name = "RadioButton34";
			this.RadioButton34.Size = new Size(107, 20);
			this.RadioButton34.TabIndex = 5;
			this.RadioButton34.Text = "Gris";
			//
			//RadioButton35
			//
			this.RadioButton35.Location = new Point(119, 47);
			this.RadioButton35.Name = "RadioButton35";
			this.RadioButton35.Size = new Size(107, 20);
			this.RadioButton35.TabIndex = 6;
			this.RadioButton35.Text = "Jaune";
			//
			//RadioButton36
			//
			this.RadioButton36.Location = new Point(230, 47);
			this.RadioButton36.Name = "RadioButton36";
			this.RadioButton36.Size = new Size(107, 20);
			this.RadioButton36.TabIndex = 7;
			this.RadioButton36.Text = "Rouge";
			//
			//PictureBox19
			//
			this.PictureBox19.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox19.Location = new Point(8, 8);
			this.PictureBox19.Name = "PictureBox19";
			this.PictureBox19.Size = new Size(20, 20);
			this.PictureBox19.TabIndex = 0;
			//
			//PictureBox39
			//
			this.PictureBox39.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox39.Location = new Point(341, 47);
			this.PictureBox39.Name = "PictureBox39";
			this.PictureBox39.Size = new Size(48, 48);
			this.PictureBox39.TabIndex = 8;
			//
			//PictureBox40
			//
			this.PictureBox40.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox40.Location = new Point(393, 47);
			this.PictureBox40.Name = "PictureBox40";
			this.PictureBox40.Size = new Size(48, 48);
			this.PictureBox40.TabIndex = 9;
			//
			//PictureBox41
			//
			this.PictureBox41.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox41.Location = new Point(445, 47);
			this.PictureBox41.Name = "PictureBox41";
			this.PictureBox41.Size = new Size(48, 48);
			this.PictureBox41.TabIndex = 10;
			//
			//PictureBox42
			//
			this.PictureBox42.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox42.Location = new Point(497, 47);
			this.PictureBox42.Name = "PictureBox42";
			this.PictureBox42.Size = new Size(48, 48);
			this.PictureBox42.TabIndex = 11;
			//
			//PictureBox43
			//
			this.PictureBox43.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox43.Location = new Point(549, 47);
			this.PictureBox43.Name = "PictureBox43";
			this.PictureBox43.Size = new Size(48, 48);
			this.PictureBox43.TabIndex = 12;
			//
			//PictureBox44
			//
			this.PictureBox44.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox44.Location = new Point(601, 47);
			this.PictureBox44.Name = "PictureBox44";
			this.PictureBox44.Size = new Size(48, 48);
			this.PictureBox44.TabIndex = 13;
			//
			//PictureBox45
			//
			this.PictureBox45.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox45.Location = new Point(8, 99);
			this.PictureBox45.Name = "PictureBox45";
			this.PictureBox45.Size = new Size(48, 48);
			this.PictureBox45.TabIndex = 14;
			//
			//PictureBox46
			//
			this.PictureBox46.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox46.Location = new Point(60, 99);
			this.PictureBox46.Name = "PictureBox46";
			this.PictureBox46.Size = new Size(48, 48);
			this.PictureBox46.TabIndex = 15;
			//
			//PictureBox47
			//
			this.PictureBox47.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox47.Location = new Point(112, 99);
			this.PictureBox47.Name = "PictureBox47";
			this.PictureBox47.Size = new Size(48, 48);
			this.PictureBox47.TabIndex = 16;
			//
			//PictureBox48
			//
			this.PictureBox48.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox48.Location = new Point(164, 99);
			this.PictureBox48.Name = "PictureBox48";
			this.PictureBox48.Size = new Size(48, 48);
			this.PictureBox48.TabIndex = 17;
			//
			//PictureBox49
			//
			this.PictureBox49.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox49.Location = new Point(216, 99);
			this.PictureBox49.Name = "PictureBox49";
			this.PictureBox49.Size = new Size(48, 48);
			this.PictureBox49.TabIndex = 18;
			//
			//GroupBox43
			//
			this.GroupBox43.Controls.Add(this.RadioButton41);
			this.GroupBox43.Controls.Add(this.RadioButton42);
			this.GroupBox43.Controls.Add(this.RadioButton58);
			this.GroupBox43.Location = new Point(8, 35);
			this.GroupBox43.Name = "GroupBox43";
			this.GroupBox43.Size = new Size(327, 48);
			this.GroupBox43.TabIndex = 6;
			this.GroupBox43.Text = "Affichage des barres";
			//
			//RadioButton41
			//
			this.RadioButton41.Location = new Point(8, 20);
			this.RadioButton41.Name = "RadioButton41";
			this.RadioButton41.Size = new Size(101, 20);
			this.RadioButton41.TabIndex = 0;
			this.RadioButton41.Text = "Filaire";
			//
			//RadioButton42
			//
			this.RadioButton42.Location = new Point(113, 20);
			this.RadioButton42.Name = "RadioButton42";
			this.RadioButton42.Size = new Size(101, 20);
			this.RadioButton42.TabIndex = 1;
			this.RadioButton42.Text = "Volume";
			//
			//Panel21
			//
			this.Panel21.Controls.Add(this.Label56);
			this.Panel21.Controls.Add(this.Button152);
			this.Panel21.Controls.Add(this.Label57);
			this.Panel21.Controls.Add(this.Button153);
			this.Panel21.Controls.Add(this.GroupBox44);
			this.Panel21.Controls.Add(this.RadioButton74);
			this.Panel21.Controls.Add(this.RadioButton75);
			this.Panel21.Controls.Add(this.RadioButton76);
			this.Panel21.Controls.Add(this.RadioButton77);
			this.Panel21.Controls.Add(this.GroupBox45);
			this.Panel21.Controls.Add(this.RadioButton45);
			this.Panel21.Controls.Add(this.RadioButton46);
			this.Panel21.Controls.Add(this.RadioButton47);
			this.Panel21.Controls.Add(this.RadioButton49);
			this.Panel21.Controls.Add(this.RadioButton51);
			this.Panel21.Controls.Add(this.RadioButton39);
			this.Panel21.Controls.Add(this.RadioButton40);
			this.Panel21.BorderStyle = BorderStyle.FixedSingle;
			this.Panel21.Location = new Point(104, 64);
			this.Panel21.Name = "Panel21";
			this.Panel21.Size = new Size(680, 247);
			this.Panel21.TabIndex = 28;
			this.Panel21.Visible = false;
			//
			//Label56
			//
			this.Label56.Location = new Point(8, 8);
			this.Label56.Name = "Label56";
			this.Label56.Size = new Size(123, 16);
			this.Label56.TabIndex = 0;
			this.Label56.Text = "BARRE à découper N°";
			//
			//Button152
			//
			this.Button152.Location = new Point(135, 8);
			this.Button152.Name = "Button152";
			this.Button152.Size = new Size(72, 23);
			this.Button152.TabIndex = 1;
			this.Button152.Text = "QUITTER";
			//
			//Label57
			//
			this.Label57.Location = new Point(211, 8);
			this.Label57.Name = "Label57";
			this.Label57.Size = new Size(160, 16);
			this.Label57.TabIndex = 2;
			//
			//Button153
			//
			this.Button153.Location = new Point(375, 8);
			this.Button153.Name = "Button153";
			this.Button153.Size = new Size(192, 23);
			this.Button153.TabIndex = 3;
			this.Button153.Text = "1er point du PLAN de DECOUPE";
			//
			//GroupBox44
			//
			this.GroupBox44.Controls.Add(this.RadioButton43);
			this.GroupBox44.Controls.Add(this.RadioButton44);
			this.GroupBox44.Location = new Point(8, 35);
			this.GroupBox44.Name = "GroupBox44";
			this.GroupBox44.Size = new Size(140, 48);
			this.GroupBox44.TabIndex = 4;
			this.GroupBox44.Text = "Extrémité";
			//
			//RadioButton43
			//
			this.RadioButton43.Location = new Point(8, 20);
			this.RadioButton43.Name = "RadioButton43";
			this.RadioButton43.Size = new Size(60, 20);
			this.RadioButton43.TabIndex = 0;
			this.RadioButton43.Text = "Bas";
			//
			//RadioButton44
			//
			this.RadioButton44.Location = new Point(72, 20);
			this.RadioButton44.Name = "RadioButton44";
			this.RadioButton44.Size = new Size(60, 20);
			this.RadioButton44.TabIndex = 1;
			this.RadioButton44.Text = "Haut";
			//
			//Button508
			//
			this.Button508.Location = new Point(8, 8);
			this.Button508.Name = "Button508";
			this.Button508.Size = new Size(85, 23);
			this.Button508.TabIndex = 0;
			this.Button508.Text = "Aide compo.";
			//
			//Button509
			//
			this.Button509.Location = new Point(8, 20);
			this.Button509.Name = "Button509";
			this.Button509.Size = new Size(72, 23);
			this.Button509.TabIndex = 0;
			this.Button509.Text = "OK";
			//
			//Button510
			//
			this.Button510.Location = new Point(8, 8);
			this.Button510.Name = "Button510";
			this.Button510.Size = new Size(72, 23);
			this.Button510.TabIndex = 0;
			this.Button510.Text = "OK";
			//
			//Button511
			//
			this.Button511.Location = new Point(8, 8);
			this.Button511.Name = "Button511";
			this.Button511.Size = new Size(79, 23);
			this.Button511.TabIndex = 0;
			this.Button511.Text = "Calepinage";
			//
			//GroupBox59
			//
			this.GroupBox59.Controls.Add(this.Button512);
			this.GroupBox59.Location = new Point(91, 8);
			this.GroupBox59.Name = "GroupBox59";
			this.GroupBox59.Size = new Size(132, 51);
			this.GroupBox59.TabIndex = 1;
			this.GroupBox59.Text = "Plateaux";
			//
			//Button512
			//
			this.Button512.Location = new Point(8, 20);
			this.Button512.Name = "Button512";
			this.Button512.Size = new Size(116, 23);
			this.Button512.TabIndex = 0;
			this.Button512.Text = "Jeu des plateaux";
			//
			//Panel14
			//
			this.Panel14.Controls.Add(this.NumericUpDown44);
			this.Panel14.Controls.Add(this.NumericUpDown34);
			this.Panel14.Controls.Add(this.Label103);
			this.Panel14.Controls.Add(this.NumericUpDown25);
			this.Panel14.Controls.Add(this.Label59);
			this.Panel14.Controls.Add(this.Button515);
			this.Panel14.Controls.Add(this.Button514);
			this.Panel14.Controls.Add(this.Button513);
			this.Panel14.Controls.Add(this.Label335);
			this.Panel14.Controls.Add(this.Label111);
			this.Panel14.Controls.Add(this.Label337);
			this.Panel14.Controls.Add(this.RadioButton165);
			this.Panel14.Controls.Add(this.RadioButton164);
			this.Panel14.Controls.Add(this.GroupBox131);
			this.Panel14.Controls.Add(this.GroupBox133);
			this.Panel14.Controls.Add(this.GroupBox132);
			this.Panel14.BorderStyle = BorderStyle.FixedSingle;
			this.Panel14.Location = new Point(104, 64);
			this.Panel14.Name = "Panel14";
			this.Panel14.Size = new Size(685, 126);
			this.Panel14.TabIndex = 29;
			this.Panel14.Visible = false;
			//
			//NumericUpDown44
			//
			this.NumericUpDown44.DecimalPlaces = 2;
			this.NumericUpDown44.Location = new Point(278, 8);
			this.NumericUpDown44.Maximum = 1000000000;
			this.NumericUpDown44.Minimum = -1000000000;
			this.NumericUpDown44.Name = "NumericUpDown44";
			this.NumericUpDown44.Size = new Size(64, 20);
			this.NumericUpDown44.TabIndex = 0;
			//
			//NumericUpDown34
			//
			this.NumericUpDown34.DecimalPlaces = 2;
			this.NumericUpDown34.Location = new Point(178, 8);
			this.NumericUpDown34.Maximum = 1000000000;
			this.NumericUpDown34.Minimum = -1000000000;
			this.NumericUpDown34.Name = "NumericUpDown34";
			this.NumericUpDown34.Size = new Size(64, 20);
			this.NumericUpDown34.TabIndex = 1;
			//
			//Label103
			//
			this.Label103.Location = new Point(8, 8);
			this.Label103.Name = "Label103";
			this.Label103.Size = new Size(54, 16);
			this.Label103.TabIndex = 2;
			this.Label103.Text = "Largeur";
			//
			//NumericUpDown25
			//
			this.NumericUpDown25.DecimalPlaces = 2;
			this.NumericUpDown25.Location = new Point(62, 8);
			this.NumericUpDown25.Maximum = 1000000000;
			this.NumericUpDown25.Minimum = -1000000000;
			this.NumericUpDown25.Name = "NumericUpDown25";
			this.NumericUpDown25.Size = new Size(64, 20);
			this.NumericUpDown25.TabIndex = 3;
			//
			//Label59
			//
			this.Label59.Location = new Point(130, 8);
			this.Label59.Name = "Label59";
			this.Label59.Size = new Size(48, 16);
			this.Label59.TabIndex = 4;
			this.Label59.Text = "Début";
			//
			//Button515
			//
			this.Button515.Location = new Point(370, 8);
			this.Button515.Name = "Button515";
			this.Button515.Size = new Size(79, 23);
			this.Button515.TabIndex = 5;
			this.Button515.Text = "Calepinage";
			//
			//Button514
			//
			this.Button514.Location = new Point(453, 8);
			this.Button514.Name = "Button514";
			this.Button514.Size = new Size(72, 23);
			this.Button514.TabIndex = 6;
			this.Button514.Text = "Annuler";
			//
			//Button513
			//
			this.Button513.Location = new Point(529, 8);
			this.Button513.Name = "Button513";
			this.Button513.Size = new Size(148, 23);
			this.Button513.TabIndex = 7;
			this.Button513.Text = "DEBUT de l'ACCESSOIRE";
			//
			//Label335
			//
			this.Label335.Location = new Point(246, 8);
			this.Label335.Name = "Label335";
			this.Label335.Size = new Size(30, 16);
			this.Label335.TabIndex = 8;
			this.Label335.Text = "Fin";
			//
			//Label111
			//
			this.Label111.Location = new Point(66, 35);
			this.Label111.Name = "Label111";
			this.Label111.Size = new Size(54, 16);
			this.Label111.TabIndex = 9;
			this.Label111.Text = "";
			//
			//Label337
			//
			this.Label337.Location = new Point(124, 35);
			this.Label337.Name = "Label337";
			this.Label337.Size = new Size(54, 16);
			this.Label337.TabIndex = 10;
			this.Label337.Text = "";
			//
			//RadioButton165
			//
			this.RadioButton165.Location = new Point(182, 35);
			this.RadioButton165.Name = "RadioButton165";
			this.RadioButton165.Size = new Size(114, 20);
			this.RadioButton165.TabIndex = 11;
			this.RadioButton165.Text = "Centrée";
			//
			//RadioButton164
			//
			this.RadioButton164.Location = new Point(300, 35);
			this.RadioButton164.Name = "RadioButton164";
			this.RadioButton164.Size = new Size(114, 20);
			this.RadioButton164.TabIndex = 12;
			this.RadioButton164.Text = "D'un côté";
			//
			//GroupBox131
			//
			this.GroupBox131.Location = new Point(418, 35);
			this.GroupBox131.Name = "GroupBox131";
			this.GroupBox131.Size = new Size(68, 28);
			this.GroupBox131.TabIndex = 13;
			this.GroupBox131.Text = "";
			//
			//GroupBox133
			//
			this.GroupBox133.Controls.Add(this.Button516);
			this.GroupBox133.Controls.Add(this.TextBox21);
			this.GroupBox133.Controls.Add(this.ComboBox6);
			this.GroupBox133.Location = new Point(8, 67);
			this.GroupBox133.Name = "GroupBox133";
			this.GroupBox133.Size = new Size(317, 51);
			this.GroupBox133.TabIndex = 14;
			this.GroupBox133.Text = "Accessoire";
			//
			//Button516
			//
			this.Button516.Location = new Point(8, 20);
			this.Button516.Name = "Button516";
			this.Button516.Size = new Size(72, 23);
			this.Button516.TabIndex = 0;
			this.Button516.Text = "OK";
			//
			//TextBox21
			//
			this.TextBox21.Location = new Point(84, 20);
			this.TextBox21.Name = "TextBox21";
			this.TextBox21.Size = new Size(100, 20);
			this.TextBox21.TabIndex = 1;
			//
			//ComboBox6
			//
			this.ComboBox6.Location = new Point(188, 20);
			this.ComboBox6.Name = "ComboBox6";
			this.ComboBox6.Size = new Size(121, 21);
			this.ComboBox6.TabIndex = 2;
			//
			//GroupBox132
			//
			this.GroupBox132.Controls.Add(this.CheckBox65);
			this.GroupBox132.Location = new Point(329, 67);
			this.GroupBox132.Name = "GroupBox132";
			this.GroupBox132.Size = new Size(105, 48);
			this.GroupBox132.TabIndex = 15;
			this.GroupBox132.Text = "";
			//
			//CheckBox65
			//
			this.CheckBox65.Location = new Point(8, 20);
			this.CheckBox65.Name = "CheckBox65";
			this.CheckBox65.Size = new Size(95, 20);
			this.CheckBox65.TabIndex = 0;
			this.CheckBox65.Text = "Insert en bloc";
			//
			//GroupBox135
			//
			this.GroupBox135.Controls.Add(this.Label336);
			this.GroupBox135.Location = new Point(8, 8);
			this.GroupBox135.Name = "GroupBox135";
			this.GroupBox135.Size = new Size(663, 349);
			this.GroupBox135.TabIndex = 0;
			this.GroupBox135.Text = "";
			//
			//Label338
			//
			this.Label338.Location = new Point(66, 20);
			this.Label338.Name = "Label338";
			this.Label338.Size = new Size(155, 16);
			this.Label338.TabIndex = 1;
			this.Label338.Text = "Pas d'accessoires saisis";
			//
			//Label336
			//
			this.Label336.Location = new Point(8, 20);
			this.Label336.Name = "Label336";
			this.Label336.Size = new Size(54, 16);
			this.Label336.TabIndex = 0;
			this.Label336.Text = "";
			//
			//GroupBox134
			//
			this.GroupBox135.Controls.Add(this.Button519);
			this.GroupBox134.Location = new Point(192, 467);
			this.GroupBox134.Name = "GroupBox134";
			this.GroupBox134.Size = new Size(266, 56);
			this.GroupBox134.TabIndex = 2;
			this.GroupBox134.Text = "Impression";
			//
			//Button519
			//
			this.Button519.Location = new Point(350, 18);
			this.Button519.Name = "Button519";
			this.Button519.Size = new Size(160, 23);
			this.Button519.TabIndex = 0;
			this.Button519.Text = "Fiche de fabrication N°";
			//
			//ComboBox7
			//
			this.ComboBox7.Location = new Point(225, 18);
			this.ComboBox7.Name = "ComboBox7";
			this.ComboBox7.Size = new Size(121, 21);
			this.ComboBox7.TabIndex = 3;
			//
			//GroupBox136
			//
			this.GroupBox136.Controls.Add(this.Button518);
			this.GroupBox136.Location = new Point(8, 47);
			this.GroupBox136.Name = "GroupBox136";
			this.GroupBox136.Size = new Size(183, 51);
			this.GroupBox136.TabIndex = 4;
			this.GroupBox136.Text = "Visualisation";
			//
			//Button518
			//
			this.Button518.Location = new Point(8, 20);
			this.Button518.Name = "Button518";
			this.Button518.Size = new Size(167, 23);
			this.Button518.TabIndex = 0;
			this.Button518.Text = "Aperçu fiche fabrication";
			//
			//ComboBox8
			//
			this.ComboBox8.Location = new Point(195, 47);
			this.ComboBox8.Name = "ComboBox8";
			this.ComboBox8.Size = new Size(121, 21);
			this.ComboBox8.TabIndex = 5;
			//
			//GroupBox137
			//
			this.GroupBox137.Controls.Add(this.Button520);
			this.GroupBox137.Controls.Add(this.Button525);
			this.GroupBox137.Controls.Add(this.Button524);
			this.GroupBox137.Controls.Add(this.Button523);
			this.GroupBox137.Controls.Add(this.Button522);
			this.GroupBox137.Controls.Add(this.Button521);
			this.GroupBox137.Controls.Add(this.Button526);
			this.GroupBox137.Controls.Add(this.Button517);
			this.GroupBox137.Controls.Add(this.Button527);
			this.GroupBox137.Controls.Add(this.Button528);
			this.GroupBox137.Controls.Add(this.Button529);
			this.GroupBox137.Controls.Add(this.Button530);
			this.GroupBox137.Location = new Point(320, 47);
			this.GroupBox137.Name = "GroupBox137";
			this.GroupBox137.Size = new Size(271, 294);
			this.GroupBox137.TabIndex = 6;
			this.GroupBox137.Text = "Bibliothèque d'accessoires";
			//
			//Button520
			//
			this.Button520.Location = new Point(8, 20);
			this.Button520.Name = "Button520";
			this.Button520.Size = new Size(167, 23);
			this.Button520.TabIndex = 0;
			this.Button520.Text = "Voir accessoire perso";
			//
			//Button525
			//
			this.Button525.Location = new Point(8, 47);
			this.Button525.Name = "Button525";
			this.Button525.Size = new Size(167, 23);
			this.Button525.TabIndex = 1;
			this.Button525.Text = "Copier en biblio. perso";
			//
			//Button524
			//
			this.Button524.Location = new Point(8, 74);
			this.Button524.Name = "Button524";
			this.Button524.Size = new Size(167, 23);
			this.Button524.TabIndex = 2;
			this.Button524.Text = "Corriger la forme";
			//
			//Button523
			//
			this.Button523.Location = new Point(8, 101);
			this.Button523.Name = "Button523";
			this.Button523.Size = new Size(179, 23);
			this.Button523.TabIndex = 3;
			this.Button523.Text = "Refaire la forme";
			//
			//Button522
			//
			this.Button522.Location = new Point(8, 128);
			this.Button522.Name = "Button522";
			this.Button522.Size = new Size(179, 23);
			this.Button522.TabIndex = 4;
			this.Button522.Text = "Décrire l'accessoire";
			//
			//Button521
			//
			this.Button521.Location = new Point(8, 155);
			this.Button521.Name = "Button521";
			this.Button521.Size = new Size(167, 23);
			this.Button521.TabIndex = 5;
			this.Button521.Text = "Voir l'accessoire";
			//
			//Button526
			//
			this.Button526.Location = new Point(179, 155);
			this.Button526.Name = "Button526";
			this.Button526.Size = new Size(72, 23);
			this.Button526.TabIndex = 6;
			this.Button526.Text = "Monter";
			//
			//Button517
			//
			this.Button517.Location = new Point(8, 182);
			this.Button517.Name = "Button517";
			this.Button517.Size = new Size(179, 23);
			this.Button517.TabIndex = 7;
			this.Button517.Text = "Supprimer accessoire perso";
			//
			//Button527
			//
			this.Button527.Location = new Point(8, 209);
			this.Button527.Name = "Button527";
			this.Button527.Size = new Size(167, 23);
			this.Button527.TabIndex = 8;
			this.Button527.Text = "Nouvel accessoire";
			//
			//Button528
			//
			this.Button528.Location = new Point(8, 236);
			this.Button528.Name = "Button528";
			this.Button528.Size = new Size(179, 23);
			this.Button528.TabIndex = 9;
			this.Button528.Text = "Renommer accessoire perso";
			//
			//Button529
			//
			this.Button529.Location = new Point(191, 236);
			this.Button529.Name = "Button529";
			this.Button529.Size = new Size(72, 23);
			this.Button529.TabIndex = 10;
			this.Button529.Text = "Descendre";
			//
			//Button530
			//
			this.Button530.Location = new Point(8, 263);
			this.Button530.Name = "Button530";
			this.Button530.Size = new Size(167, 23);
			this.Button530.TabIndex = 11;
			this.Button530.Text = "Corriger accessoire perso";
			//
			//GroupBox138
			//
			this.GroupBox138.Controls.Add(this.RadioButton54);
			this.GroupBox138.Controls.Add(this.RadioButton142);
			this.GroupBox138.Controls.Add(this.RadioButton55);
			this.GroupBox138.Controls.Add(this.RadioButton144);
			this.GroupBox138.Controls.Add(this.RadioButton56);
			this.GroupBox138.Controls.Add(this.RadioButton143);
			this.GroupBox138.Controls.Add(this.RadioButton60);
			this.GroupBox138.Controls.Add(this.RadioButton57);
			this.GroupBox138.Controls.Add(this.RadioButton62);
			this.GroupBox138.Controls.Add(this.RadioButton71);
			this.GroupBox138.Controls.Add(this.RadioButton148);
			this.GroupBox138.Controls.Add(this.RadioButton147);
			this.GroupBox138.Controls.Add(this.RadioButton146);
			this.GroupBox138.Controls.Add(this.RadioButton145);
			this.GroupBox138.Controls.Add(this.RadioButton149);
			this.GroupBox138.Controls.Add(this.RadioButton150);
			this.GroupBox138.Controls.Add(this.RadioButton151);
			this.GroupBox138.Controls.Add(this.RadioButton152);
			this.GroupBox138.Controls.Add(this.RadioButton154);
			this.GroupBox138.Controls.Add(this.RadioButton159);
			this.GroupBox138.Controls.Add(this.RadioButton153);
			this.GroupBox138.Controls.Add(this.RadioButton158);
			this.GroupBox138.Controls.Add(this.Label318);
			this.GroupBox138.Controls.Add(this.Label320);
			this.GroupBox138.Controls.Add(this.Button531);
			this.GroupBox138.Location = new Point(8, 363);
			this.GroupBox138.Name = "GroupBox138";
			this.GroupBox138.Size = new Size(640, 195);
			this.GroupBox138.TabIndex = 7;
			this.GroupBox138.Text = "Type d'élément";
			//
			//Label318
			//
			this.Label318.Location = new Point(8, 20);
			this.Label318.Name = "Label318";
			this.Label318.Size = new Size(54, 16);
			this.Label318.TabIndex = 0;
			this.Label318.Text = "";
			//
			//Label320
			//
			this.Label320.Location = new Point(66, 20);
			this.Label320.Name = "Label320";
			this.Label320.Size = new Size(54, 16);
			this.Label320.TabIndex = 1;
			this.Label320.Text = "";
			//
			//Button531
			//
			this.Button531.Location = new Point(124, 20);
			this.Button531.Name = "Button531";
			this.Button531.Size = new Size(85, 23);
			this.Button531.TabIndex = 2;
			this.Button531.Text = "Aide catalogue";
			//
			//Button265
			//
			this.Button265.Location = new Point(8, 219);
			this.Button265.Name = "Button265";
			this.Button265.Size = new Size(72, 23);
			this.Button265.TabIndex = 6;
			this.Button265.Text = "Découpes";
			//
			//GroupBox81
			//
			this.GroupBox81.Controls.Add(this.Button267);
			this.GroupBox81.Controls.Add(this.Button268);
			this.GroupBox81.Controls.Add(this.Button266);
			this.GroupBox81.Controls.Add(this.PictureBox81);
			this.GroupBox81.Controls.Add(this.PictureBox82);
			this.GroupBox81.Controls.Add(this.PictureBox83);
			this.GroupBox81.Controls.Add(this.PictureBox84);
			this.GroupBox81.Controls.Add(this.Label162);
			this.GroupBox81.Location = new Point(84, 219);
			this.GroupBox81.Name = "GroupBox81";
			this.GroupBox81.Size = new Size(364, 128);
			this.GroupBox81.TabIndex = 7;
			this.GroupBox81.Text = "Découpe";
			//
			//Button267
			//
			this.Button267.Location = new Point(8, 20);
			this.Button267.Name = "Button267";
			this.Button267.Size = new Size(72, 23);
			this.Button267.TabIndex = 0;
			this.Button267.Text = "MODIFIER";
			//
			//Button268
			//
			this.Button268.Location = new Point(84, 20);
			this.Button268.Name = "Button268";
			this.Button268.Size = new Size(88, 23);
			this.Button268.TabIndex = 1;
			this.Button268.Text = "Nouvelle barre";
			//
			//Button266
			//
			this.Button266.Location = new Point(176, 20);
			this.Button266.Name = "Button266";
			this.Button266.Size = new Size(128, 23);
			this.Button266.TabIndex = 2;
			this.Button266.Text = "BARRE à DECOUPER";
			//
			//PictureBox81
			//
			this.PictureBox81.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox81.Location = new Point(308, 20);
			this.PictureBox81.Name = "PictureBox81";
			this.PictureBox81.Size = new Size(48, 48);
			this.PictureBox81.TabIndex = 3;
			this.ToolTip1.SetToolTip(this.PictureBox81, "Découpe horizontale sur 1 point de la poutre");
			//
			//PictureBox82
			//
			this.PictureBox82.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox82.Location = new Point(8, 72);
			this.PictureBox82.Name = "PictureBox82";
			this.PictureBox82.Size = new Size(48, 48);
			this.PictureBox82.TabIndex = 4;
			this.ToolTip1.SetToolTip(this.PictureBox82, "Découpe verticale sur 1 point de la poutre");
			//
			//RadioButton74
			//
			this.RadioButton74.Location = new Point(152, 35);
			this.RadioButton74.Name = "RadioButton74";
			this.RadioButton74.Size = new Size(107, 20);
			this.RadioButton74.TabIndex = 5;
			this.RadioButton74.Text = "Horiz. 1 point";
			//
			//RadioButton75
			//
			this.RadioButton75.Location = new Point(263, 35);
			this.RadioButton75.Name = "RadioButton75";
			this.RadioButton75.Size = new Size(107, 20);
			this.RadioButton75.TabIndex = 6;
			this.RadioButton75.Text = "Vert. 1 point";
			//
			//PictureBox83
			//
			this.PictureBox83.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox83.Location = new Point(60, 72);
			this.PictureBox83.Name = "PictureBox83";
			this.PictureBox83.Size = new Size(48, 48);
			this.PictureBox83.TabIndex = 5;
			this.ToolTip1.SetToolTip(this.PictureBox83, "Découpe poutre ou poteau en 2 barres par 1 point");
			//
			//RadioButton76
			//
			this.RadioButton76.Location = new Point(374, 35);
			this.RadioButton76.Name = "RadioButton76";
			this.RadioButton76.Size = new Size(107, 20);
			this.RadioButton76.TabIndex = 7;
			this.RadioButton76.Text = "En 2 barres";
			//
			//PictureBox84
			//
			this.PictureBox84.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox84.Location = new Point(112, 72);
			this.PictureBox84.Name = "PictureBox84";
			this.PictureBox84.Size = new Size(48, 48);
			this.PictureBox84.TabIndex = 6;
			this.ToolTip1.SetToolTip(this.PictureBox84, "Découpe horizontale poteau par 1 point");
			//
			//RadioButton77
			//
			this.RadioButton77.Location = new Point(485, 35);
			this.RadioButton77.Name = "RadioButton77";
			this.RadioButton77.Size = new Size(107, 20);
			this.RadioButton77.TabIndex = 8;
			this.RadioButton77.Text = "Poteau 1 point";
			//
			//Label162
			//
			this.Label162.Location = new Point(164, 72);
			this.Label162.Name = "Label162";
			this.Label162.Size = new Size(54, 16);
			this.Label162.TabIndex = 7;
			this.Label162.Text = "";
			//
			//GroupBox82
			//
			this.GroupBox82.Controls.Add(this.Button270);
			this.GroupBox82.Location = new Point(452, 219);
			this.GroupBox82.Name = "GroupBox82";
			this.GroupBox82.Size = new Size(227, 51);
			this.GroupBox82.TabIndex = 8;
			this.GroupBox82.Text = "Test";
			//
			//Button270
			//
			this.Button270.Location = new Point(8, 20);
			this.Button270.Name = "Button270";
			this.Button270.Size = new Size(135, 23);
			this.Button270.TabIndex = 0;
			this.Button270.Text = "BARRE à TESTER ????";
			//
			//Button271
			//
			this.Button271.Location = new Point(8, 90);
			this.Button271.Name = "Button271";
			this.Button271.Size = new Size(129, 23);
			this.Button271.TabIndex = 1;
			this.Button271.Text = "Trier les barres";
			//
			//GroupBox5
			//
			this.GroupBox5.Controls.Add(this.RadioButton10);
			this.GroupBox5.Controls.Add(this.RadioButton9);
			this.GroupBox5.Location = new Point(336, 214);
			this.GroupBox5.Name = "GroupBox5";
			this.GroupBox5.Size = new Size(175, 40);
			this.GroupBox5.TabIndex = 20;
			this.GroupBox5.Text = "Cotes 3D";
			//
			//GroupBox8
			//
			this.GroupBox8.Controls.Add(this.RadioButton11);
			this.GroupBox8.Controls.Add(this.RadioButton12);
			this.GroupBox8.Location = new Point(515, 214);
			this.GroupBox8.Name = "GroupBox8";
			this.GroupBox8.Size = new Size(175, 40);
			this.GroupBox8.TabIndex = 21;
			this.GroupBox8.Text = "3D";
			//
			//GroupBox9
			//
			this.GroupBox9.Controls.Add(this.RadioButton14);
			this.GroupBox9.Controls.Add(this.RadioButton13);
			this.GroupBox9.Location = new Point(336, 256);
			this.GroupBox9.Name = "GroupBox9";
			this.GroupBox9.Size = new Size(175, 40);
			this.GroupBox9.TabIndex = 22;
			this.GroupBox9.Text = "2D";
			//
			//GroupBox13
			//
			this.GroupBox13.Controls.Add(this.RadioButton23);
			this.GroupBox13.Controls.Add(this.RadioButton22);
			this.GroupBox13.Location = new Point(515, 256);
			this.GroupBox13.Name = "GroupBox13";
			this.GroupBox13.Size = new Size(175, 40);
			this.GroupBox13.TabIndex = 23;
			this.GroupBox13.Text = "Dégradé";
			//
			//GroupBox14
			//
			this.GroupBox14.Controls.Add(this.RadioButton17);
			this.GroupBox14.Controls.Add(this.RadioButton18);
			this.GroupBox14.Location = new Point(8, 346);
			this.GroupBox14.Name = "GroupBox14";
			this.GroupBox14.Size = new Size(320, 40);
			this.GroupBox14.TabIndex = 24;
			this.GroupBox14.Text = "Cotes en vue 3D";
			//
			//GroupBox15
			//
			this.GroupBox15.Controls.Add(this.RadioButton73);
			this.GroupBox15.Controls.Add(this.RadioButton72);
			this.GroupBox15.Location = new Point(515, 298);
			this.GroupBox15.Name = "GroupBox15";
			this.GroupBox15.Size = new Size(175, 40);
			this.GroupBox15.TabIndex = 25;
			this.GroupBox15.Text = "Pointillés";
			//
			//GroupBox83
			//
			this.GroupBox83.Controls.Add(this.RadioButton78);
			this.GroupBox83.Controls.Add(this.RadioButton79);
			this.GroupBox83.Controls.Add(this.RadioButton91);
			this.GroupBox83.Controls.Add(this.RadioButton92);
			this.GroupBox83.Controls.Add(this.RadioButton93);
			this.GroupBox83.Location = new Point(8, 8);
			this.GroupBox83.Name = "GroupBox83";
			this.GroupBox83.Size = new Size(309, 72);
			this.GroupBox83.TabIndex = 0;
			this.GroupBox83.Text = "Repères des barres";
			//
			//RadioButton78
			//
			this.RadioButton78.Location = new Point(8, 20);
			this.RadioButton78.Name = "RadioButton78";
			this.RadioButton78.Size = new Size(95, 20);
			this.RadioButton78.TabIndex = 0;
			this.RadioButton78.Text = "Aucun";
			//
			//RadioButton79
			//
			this.RadioButton79.Location = new Point(107, 20);
			this.RadioButton79.Name = "RadioButton79";
			this.RadioButton79.Size = new Size(95, 20);
			this.RadioButton79.TabIndex = 1;
			this.RadioButton79.Text = "N° barre";
			//
			//RadioButton91
			//
			this.RadioButton91.Location = new Point(206, 20);
			this.RadioButton91.Name = "RadioButton91";
			this.RadioButton91.Size = new Size(95, 20);
			this.RadioButton91.TabIndex = 2;
			this.RadioButton91.Text = "Profil";
			//
			//RadioButton92
			//
			this.RadioButton92.Location = new Point(8, 44);
			this.RadioButton92.Name = "RadioButton92";
			this.RadioButton92.Size = new Size(95, 20);
			this.RadioButton92.TabIndex = 3;
			this.RadioButton92.Text = "Repère";
			//
			//RadioButton93
			//
			this.RadioButton93.Location = new Point(107, 44);
			this.RadioButton93.Name = "RadioButton93";
			this.RadioButton93.Size = new Size(95, 20);
			this.RadioButton93.TabIndex = 4;
			this.RadioButton93.Text = "(pas fait)";
			//
			//GroupBox84
			//
			this.GroupBox84.Controls.Add(this.TextBox15);
			this.GroupBox84.Controls.Add(this.CheckBox43);
			this.GroupBox84.Controls.Add(this.Label163);
			this.GroupBox84.Location = new Point(8, 8);
			this.GroupBox84.Name = "GroupBox84";
			this.GroupBox84.Size = new Size(267, 48);
			this.GroupBox84.TabIndex = 0;
			this.GroupBox84.Text = "Repère";
			//
			//TextBox15
			//
			this.TextBox15.Location = new Point(8, 20);
			this.TextBox15.Name = "TextBox15";
			this.TextBox15.Size = new Size(100, 20);
			this.TextBox15.TabIndex = 0;
			//
			//CheckBox43
			//
			this.CheckBox43.Location = new Point(112, 20);
			this.CheckBox43.Name = "CheckBox43";
			this.CheckBox43.Size = new Size(89, 20);
			this.CheckBox43.TabIndex = 1;
			this.CheckBox43.Text = "Repère";
			//
			//Label163
			//
			this.Label163.Location = new Point(205, 20);
			this.Label163.Name = "Label163";
			this.Label163.Size = new Size(54, 16);
			this.Label163.TabIndex = 2;
			this.Label163.Text = "";
			//
			//GroupBox86
			//
			this.GroupBox86.Controls.Add(this.Label164);
			this.GroupBox86.Controls.Add(this.NumericUpDown73);
			this.GroupBox86.Location = new Point(279, 8);
			this.GroupBox86.Name = "GroupBox86";
			this.GroupBox86.Size = new Size(154, 48);
			this.GroupBox86.TabIndex = 1;
			this.GroupBox86.Text = "Angle du texte";
			//
			//Label164
			//
			this.Label164.Location = new Point(8, 20);
			this.Label164.Name = "Label164";
			this.Label164.Size = new Size(54, 16);
			this.Label164.TabIndex = 0;
			this.Label164.Text = "Angle";
			//
			//NumericUpDown73
			//
			this.NumericUpDown73.DecimalPlaces = 2;
			this.NumericUpDown73.Location = new Point(66, 20);
			this.NumericUpDown73.Maximum = 1000000000;
			this.NumericUpDown73.Minimum = -1000000000;
			this.NumericUpDown73.Name = "NumericUpDown73";
			this.NumericUpDown73.Size = new Size(80, 20);
			this.NumericUpDown73.TabIndex = 1;
			//
			//GroupBox85
			//
			this.GroupBox85.Controls.Add(this.RadioButton94);
			this.GroupBox85.Controls.Add(this.RadioButton95);
			this.GroupBox85.Controls.Add(this.RadioButton96);
			this.GroupBox85.Controls.Add(this.RadioButton97);
			this.GroupBox85.Controls.Add(this.RadioButton98);
			this.GroupBox85.Controls.Add(this.RadioButton99);
			this.GroupBox85.Controls.Add(this.RadioButton100);
			this.GroupBox85.Controls.Add(this.RadioButton101);
			this.GroupBox85.Controls.Add(this.RadioButton102);
			this.GroupBox85.Controls.Add(this.Button274);
			this.GroupBox85.Location = new Point(437, 8);
			this.GroupBox85.Name = "GroupBox85";
			this.GroupBox85.Size = new Size(250, 174);
			this.GroupBox85.TabIndex = 2;
			this.GroupBox85.Text = "Justification";
			//
			//RadioButton94
			//
			this.RadioButton94.Location = new Point(8, 20);
			this.RadioButton94.Name = "RadioButton94";
			this.RadioButton94.Size = new Size(107, 20);
			this.RadioButton94.TabIndex = 0;
			this.RadioButton94.Text = "Justification 1";
			//
			//RadioButton95
			//
			this.RadioButton95.Location = new Point(119, 20);
			this.RadioButton95.Name = "RadioButton95";
			this.RadioButton95.Size = new Size(107, 20);
			this.RadioButton95.TabIndex = 1;
			this.RadioButton95.Text = "RadioButton95";
			this.RadioButton95.Visible = false;
			//
			//RadioButton96
			//
			this.RadioButton96.Location = new Point(8, 44);
			this.RadioButton96.Name = "RadioButton96";
			this.RadioButton96.Size = new Size(107, 20);
			this.RadioButton96.TabIndex = 2;
			this.RadioButton96.Text = "RadioButton96";
			this.RadioButton96.Visible = false;
			//
			//RadioButton97
			//
			this.RadioButton97.Location = new Point(119, 44);
			this.RadioButton97.Name = "RadioButton97";
			this.RadioButton97.Size = new Size(107, 20);
			this.RadioButton97.TabIndex = 3;
			this.RadioButton97.Text = "RadioButton97";
			this.RadioButton97.Visible = false;
			//
			//RadioButton98
			//
			this.RadioButton98.Location = new Point(8, 68);
			this.RadioButton98.Name = "RadioButton98";
			this.RadioButton98.Size = new Size(107, 20);
			this.RadioButton98.TabIndex = 4;
			this.RadioButton98.Text = "RadioButton98";
			this.RadioButton98.Visible = false;
			//
			//RadioButton99
			//
			this.RadioButton99.Location = new Point(119, 68);
			this.RadioButton99.Name = "RadioButton99";
			this.RadioButton99.Size = new Size(107, 20);
			this.RadioButton99.TabIndex = 5;
			this.RadioButton99.Text = "Justification 5";
			//
			//RadioButton100
			//
			this.RadioButton100.Location = new Point(8, 92);
			this.RadioButton100.Name = "RadioButton100";
			this.RadioButton100.Size = new Size(114, 20);
			this.RadioButton100.TabIndex = 6;
			this.RadioButton100.Text = "RadioButton100";
			this.RadioButton100.Visible = false;
			//
			//RadioButton101
			//
			this.RadioButton101.Location = new Point(126, 92);
			this.RadioButton101.Name = "RadioButton101";
			this.RadioButton101.Size = new Size(114, 20);
			this.RadioButton101.TabIndex = 7;
			this.RadioButton101.Text = "RadioButton101";
			this.RadioButton101.Visible = false;
			//
			//RadioButton102
			//
			this.RadioButton102.Location = new Point(8, 116);
			this.RadioButton102.Name = "RadioButton102";
			this.RadioButton102.Size = new Size(114, 20);
			this.RadioButton102.TabIndex = 8;
			this.RadioButton102.Text = "RadioButton102";
			this.RadioButton102.Visible = false;
			//
			//Button75
			//
			this.Button75.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.Button75.Location = new Point(1193, 810);
			this.Button75.Name = "Button75";
			this.Button75.Size = new Size(55, 23);
			this.Button75.TabIndex = 9;
			this.Button75.Text = "Justifier";
			this.Button75.Enabled = false;
			//
			//Button274
			//
			this.Button274.Location = new Point(8, 143);
			this.Button274.Name = "Button274";
			this.Button274.Size = new Size(173, 23);
			this.Button274.TabIndex = 10;
			this.Button274.Text = "DEMI LARGEUR de l'ARETIER";
			//
			//GroupBox87
			//
			this.GroupBox87.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.GroupBox87.Controls.Add(this.Button277);
			this.GroupBox87.Location = new Point(1136, 158);
			this.GroupBox87.Name = "GroupBox87";
			this.GroupBox87.Size = new Size(112, 45);
			this.GroupBox87.TabIndex = 30;
			this.GroupBox87.Text = "Calcul";
			//
			//Button277
			//
			this.Button277.Location = new Point(4, 16);
			this.Button277.Name = "Button277";
			this.Button277.Size = new Size(104, 23);
			this.Button277.TabIndex = 0;
			this.Button277.Text = "ISICAL";
			//
			//Panel37
			//
			this.Panel37.Controls.Add(this.Button307);
			this.Panel37.Controls.Add(this.Button312);
			this.Panel37.Controls.Add(this.Button314);
			this.Panel37.Controls.Add(this.GroupBox109);
			this.Panel37.Controls.Add(this.Button417);
			this.Panel37.Controls.Add(this.Label165);
			this.Panel37.Controls.Add(this.Button279);
			this.Panel37.Controls.Add(this.Button280);
			this.Panel37.Controls.Add(this.Button281);
			this.Panel37.Controls.Add(this.Button282);
			this.Panel37.Controls.Add(this.Button283);
			this.Panel37.Controls.Add(this.Label166);
			this.Panel37.Controls.Add(this.Label169);
			this.Panel37.Controls.Add(this.Label171);
			this.Panel37.Controls.Add(this.Label172);
			this.Panel37.Controls.Add(this.Button487);
			this.Panel37.Controls.Add(this.Label173);
			this.Panel37.Controls.Add(this.Label174);
			this.Panel37.Controls.Add(this.Label175);
			this.Panel37.Controls.Add(this.Label176);
			this.Panel37.Controls.Add(this.Label177);
			this.Panel37.Controls.Add(this.Label178);
			this.Panel37.Controls.Add(this.Button278);
			this.Panel37.Controls.Add(this.Button284);
			this.Panel37.Controls.Add(this.Button298);
			this.Panel37.Controls.Add(this.CheckBox49);
			this.Panel37.Controls.Add(this.Button370);
			this.Panel37.Controls.Add(this.Button313);
			this.Panel37.Controls.Add(this.CheckBox61);
			this.Panel37.BorderStyle = BorderStyle.FixedSingle;
			this.Panel37.Location = new Point(104, 64);
			this.Panel37.Name = "Panel37";
			this.Panel37.Size = new Size(648, 489);
			this.Panel37.TabIndex = 31;
			this.Panel37.Visible = false;
			//
			//Label165
			//
			this.Label165.Location = new Point(582, 315);
			this.Label165.Name = "Label165";
			this.Label165.Size = new Size(54, 16);
			this.Label165.TabIndex = 9;
			this.Label165.Text = "";
			//
			//Button279
			//
			this.Button279.Location = new Point(8, 370);
			this.Button279.Name = "Button279";
			this.Button279.Size = new Size(64, 23);
			this.Button279.TabIndex = 10;
			this.Button279.Text = "FIN";
			//
			//Button280
			//
			this.Button280.Location = new Point(76, 370);
			this.Button280.Name = "Button280";
			this.Button280.Size = new Size(72, 23);
			this.Button280.TabIndex = 11;
			this.Button280.Text = "Continuer";
			//
			//Button281
			//
			this.Button281.Location = new Point(152, 370);
			this.Button281.Name = "Button281";
			this.Button281.Size = new Size(94, 23);
			this.Button281.TabIndex = 12;
			this.Button281.Text = "Dupliquer";
			//
			//Button282
			//
			this.Button282.Location = new Point(228, 370);
			this.Button282.Name = "Button282";
			this.Button282.Size = new Size(79, 23);
			this.Button282.TabIndex = 13;
			this.Button282.Text = "Désactiver";
			//
			//Button283
			//
			this.Button283.Location = new Point(311, 370);
			this.Button283.Name = "Button283";
			this.Button283.Size = new Size(110, 23);
			this.Button283.TabIndex = 14;
			this.Button283.Text = "Activer";
			//
			//Label166
			//
			this.Label166.Location = new Point(425, 370);
			this.Label166.Name = "Label166";
			this.Label166.Size = new Size(213, 30);
			this.Label166.TabIndex = 15;
			this.Label166.Text = "CREATION d'un premier calcul ISICAL ?";
			//
			//Label169
			//
			this.Label169.Location = new Point(8, 404);
			this.Label169.Name = "Label169";
			this.Label169.Size = new Size(160, 16);
			this.Label169.TabIndex = 16;
			//
			//Label171
			//
			this.Label171.Location = new Point(172, 404);
			this.Label171.Name = "Label171";
			this.Label171.Size = new Size(160, 16);
			this.Label171.TabIndex = 17;
			//
			//Label172
			//
			this.Label172.Location = new Point(336, 404);
			this.Label172.Name = "Label172";
			this.Label172.Size = new Size(29, 16);
			this.Label172.TabIndex = 18;
			this.Label172.Text = "Fait";
			//
			//Button532
			//
			this.Button532.Location = new Point(8, 351);
			this.Button532.Name = "Button532";
			this.Button532.Size = new Size(64, 23);
			this.Button532.TabIndex = 9;
			this.Button532.Text = "Aide 1";
			//
			//GroupBox140
			//
			this.GroupBox140.Controls.Add(this.Button534);
			this.GroupBox140.Controls.Add(this.Button536);
			this.GroupBox140.Controls.Add(this.Button537);
			this.GroupBox140.Controls.Add(this.Button538);
			this.GroupBox140.Location = new Point(76, 351);
			this.GroupBox140.Name = "GroupBox140";
			this.GroupBox140.Size = new Size(302, 78);
			this.GroupBox140.TabIndex = 10;
			this.GroupBox140.Text = "Modélisation";
			//
			//Button533
			//
			this.Button533.Location = new Point(543, 512);
			this.Button533.Name = "Button533";
			this.Button533.Size = new Size(129, 23);
			this.Button533.TabIndex = 0;
			this.Button533.Text = "BARRE par 2 points";
			//
			//Button534
			//
			this.Button534.Location = new Point(103, 20);
			this.Button534.Name = "Button534";
			this.Button534.Size = new Size(64, 23);
			this.Button534.TabIndex = 1;
			this.Button534.Text = "Aide 2";
			//
			//Button535
			//
			this.Button535.Location = new Point(678, 512);
			this.Button535.Name = "Button535";
			this.Button535.Size = new Size(150, 23);
			this.Button535.TabIndex = 2;
			this.Button535.Text = "BARRE à SUPPRIMER";
			//
			//Button536
			//
			this.Button536.Location = new Point(8, 47);
			this.Button536.Name = "Button536";
			this.Button536.Size = new Size(64, 23);
			this.Button536.TabIndex = 3;
			this.Button536.Text = "Aide 3";
			//
			//Button537
			//
			this.Button537.Location = new Point(76, 47);
			this.Button537.Name = "Button537";
			this.Button537.Size = new Size(64, 23);
			this.Button537.TabIndex = 4;
			this.Button537.Text = "Aide 4";
			//
			//Button538
			//
			this.Button538.Location = new Point(144, 47);
			this.Button538.Name = "Button538";
			this.Button538.Size = new Size(66, 23);
			this.Button538.TabIndex = 5;
			this.Button538.Text = "Aide auto";
			//
			//Button487
			//
			this.Button487.Location = new Point(369, 404);
			this.Button487.Name = "Button487";
			this.Button487.Size = new Size(205, 23);
			this.Button487.TabIndex = 19;
			this.Button487.Text = "Fonction pour contreventements";
			//
			//Button1
			//
			this.Button1.Location = new Point(314, 2);
			this.Button1.Name = "Button1";
			this.Button1.Size = new Size(84, 23);
			this.Button1.TabIndex = 32;
			this.Button1.Text = "Vue initiale";
			//
			//GroupBox1
			//
			this.GroupBox1.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.GroupBox1.Location = new Point(1136, 301);
			this.GroupBox1.Name = "GroupBox1";
			this.GroupBox1.Size = new Size(55, 20);
			this.GroupBox1.TabIndex = 33;
			this.GroupBox1.Text = "";
			//
			//GroupBox2
			//
			this.GroupBox2.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.GroupBox2.Controls.Add(this.Label1);
			this.GroupBox2.Location = new Point(1193, 301);
			this.GroupBox2.Name = "GroupBox2";
			this.GroupBox2.Size = new Size(55, 45);
			this.GroupBox2.TabIndex = 34;
			this.GroupBox2.Text = "";
			//
			//Label1
			//
			this.Label1.Location = new Point(4, 16);
			this.Label1.Name = "Label1";
			this.Label1.Size = new Size(104, 16);
			this.Label1.TabIndex = 0;
			this.Label1.Text = "";
			//
			//GroupBox3
			//
			this.GroupBox3.Controls.Add(this.Button4);
			this.GroupBox3.Controls.Add(this.Button5);
			this.GroupBox3.Controls.Add(this.Button6);
			this.GroupBox3.Controls.Add(this.Button7);
			this.GroupBox3.Location = new Point(104, 2);
			this.GroupBox3.Name = "GroupBox3";
			this.GroupBox3.Size = new Size(206, 42);
			this.GroupBox3.TabIndex = 35;
			this.GroupBox3.Text = "Vues";
			//
			//Button4
			//
			this.Button4.Location = new Point(4, 14);
			this.Button4.Name = "Button4";
			this.Button4.Size = new Size(48, 23);
			this.Button4.TabIndex = 0;
			this.Button4.Text = "PLAN";
			//
			//Button5
			//
			this.Button5.Location = new Point(54, 14);
			this.Button5.Name = "Button5";
			this.Button5.Size = new Size(48, 23);
			this.Button5.TabIndex = 1;
			this.Button5.Text = "LONG";
			//
			//Button6
			//
			this.Button6.Location = new Point(104, 14);
			this.Button6.Name = "Button6";
			this.Button6.Size = new Size(48, 23);
			this.Button6.TabIndex = 2;
			this.Button6.Text = "TRANS";
			//
			//Button7
			//
			this.Button7.Location = new Point(154, 14);
			this.Button7.Name = "Button7";
			this.Button7.Size = new Size(48, 23);
			this.Button7.TabIndex = 3;
			this.Button7.Text = "3D";
			//
			//StatusBar1
			//
			this.StatusBar1.Name = "StatusBar1";
			this.StatusBar1.Panels.AddRange(new StatusBarPanel[] { this.StatusBarPanel1, this.StatusBarPanel2, this.StatusBarPanel3 });
			this.StatusBar1.ShowPanels = true;
			this.StatusBar1.Size = new Size(1250, 22);
			this.StatusBar1.TabIndex = 1;
			this.StatusBarPanel1.Width = 560;
			this.StatusBarPanel2.Width = 420;
			this.StatusBarPanel3.Width = 300;
			//
			//GroupBox4
			//
			this.GroupBox4.Controls.Add(this.Button9);
			this.GroupBox4.Controls.Add(this.Button10);
			this.GroupBox4.Controls.Add(this.Button11);
			this.GroupBox4.Controls.Add(this.Button12);
			this.GroupBox4.Controls.Add(this.Button8);
			this.GroupBox4.Location = new Point(1, 64);
			this.GroupBox4.Name = "GroupBox4";
			this.GroupBox4.Size = new Size(102, 145);
			this.GroupBox4.TabIndex = 36;
			this.GroupBox4.Text = "Epure";
			//
			//Button9
			//
			this.Button9.Location = new Point(4, 16);
			this.Button9.Name = "Button9";
			this.Button9.Size = new Size(94, 23);
			this.Button9.TabIndex = 0;
			this.Button9.Text = "CHARNIERE";
			//
			//Button10
			//
			this.Button10.Location = new Point(4, 41);
			this.Button10.Name = "Button10";
			this.Button10.Size = new Size(94, 23);
			this.Button10.TabIndex = 1;
			this.Button10.Text = "ANGLE";
			//
			//Button11
			//
			this.Button11.Location = new Point(4, 66);
			this.Button11.Name = "Button11";
			this.Button11.Size = new Size(94, 23);
			this.Button11.TabIndex = 2;
			this.Button11.Text = "LIGNE";
			//
			//Button12
			//
			this.Button12.Location = new Point(4, 91);
			this.Button12.Name = "Button12";
			this.Button12.Size = new Size(94, 23);
			this.Button12.TabIndex = 3;
			this.Button12.Text = "POINT";
			//
			//Button8
			//
			this.Button8.Location = new Point(4, 116);
			this.Button8.Name = "Button8";
			this.Button8.Size = new Size(94, 23);
			this.Button8.TabIndex = 4;
			this.Button8.Text = "ARC";
			//
			//GroupBox6
			//
			this.GroupBox6.Controls.Add(this.NumericUpDown3);
			this.GroupBox6.Controls.Add(this.Label2);
			this.GroupBox6.Controls.Add(this.Label3);
			this.GroupBox6.Controls.Add(this.NumericUpDown4);
			this.GroupBox6.Controls.Add(this.Label4);
			this.GroupBox6.Controls.Add(this.NumericUpDown5);
			this.GroupBox6.Location = new Point(8, 8);
			this.GroupBox6.Name = "GroupBox6";
			this.GroupBox6.Size = new Size(296, 72);
			this.GroupBox6.TabIndex = 0;
			this.GroupBox6.Text = "Crée Point";
			//
			//NumericUpDown3
			//
			this.NumericUpDown3.DecimalPlaces = 2;
			this.NumericUpDown3.Location = new Point(8, 20);
			this.NumericUpDown3.Maximum = 1000000000;
			this.NumericUpDown3.Minimum = -1000000000;
			this.NumericUpDown3.Name = "NumericUpDown3";
			this.NumericUpDown3.Size = new Size(80, 20);
			this.NumericUpDown3.TabIndex = 0;
			//
			//Label2
			//
			this.Label2.Location = new Point(92, 20);
			this.Label2.Name = "Label2";
			this.Label2.Size = new Size(54, 16);
			this.Label2.TabIndex = 1;
			this.Label2.Text = "Dépla. X";
			//
			//Label3
			//
			this.Label3.Location = new Point(150, 20);
			this.Label3.Name = "Label3";
			this.Label3.Size = new Size(54, 16);
			this.Label3.TabIndex = 2;
			this.Label3.Text = "Dépla. Y";
			//
			//NumericUpDown4
			//
			this.NumericUpDown4.DecimalPlaces = 2;
			this.NumericUpDown4.Location = new Point(208, 20);
			this.NumericUpDown4.Maximum = 1000000000;
			this.NumericUpDown4.Minimum = -1000000000;
			this.NumericUpDown4.Name = "NumericUpDown4";
			this.NumericUpDown4.Size = new Size(80, 20);
			this.NumericUpDown4.TabIndex = 3;
			//
			//Label4
			//
			this.Label4.Location = new Point(8, 44);
			this.Label4.Name = "Label4";
			this.Label4.Size = new Size(54, 16);
			this.Label4.TabIndex = 4;
			this.Label4.Text = "Dépla. Z";
			//
			//NumericUpDown5
			//
			this.NumericUpDown5.DecimalPlaces = 2;
			this.NumericUpDown5.Location = new Point(66, 44);
			this.NumericUpDown5.Maximum = 1000000000;
			this.NumericUpDown5.Minimum = -1000000000;
			this.NumericUpDown5.Name = "NumericUpDown5";
			this.NumericUpDown5.Size = new Size(80, 20);
			this.NumericUpDown5.TabIndex = 5;
			this.NumericUpDown5.KeyPress += this.NumericUpDown5_KeyPress;
			//
			//GroupBox7
			//
			this.GroupBox7.Controls.Add(this.Label5);
			this.GroupBox7.Controls.Add(this.NumericUpDown6);
			this.GroupBox7.Location = new Point(8, 8);
			this.GroupBox7.Name = "GroupBox7";
			this.GroupBox7.Size = new Size(166, 48);
			this.GroupBox7.TabIndex = 0;
			this.GroupBox7.Text = "Perpendiculaire à 1 ligne";
			//
			//Label5
			//
			this.Label5.Location = new Point(8, 20);
			this.Label5.Name = "Label5";
			this.Label5.Size = new Size(66, 16);
			this.Label5.TabIndex = 0;
			this.Label5.Text = "Dist";
			//
			//NumericUpDown6
			//
			this.NumericUpDown6.DecimalPlaces = 2;
			this.NumericUpDown6.Location = new Point(78, 20);
			this.NumericUpDown6.Maximum = 1000000000;
			this.NumericUpDown6.Minimum = -1000000000;
			this.NumericUpDown6.Name = "NumericUpDown6";
			this.NumericUpDown6.Size = new Size(80, 20);
			this.NumericUpDown6.TabIndex = 1;
			//
			//Panel2
			//
			this.Panel2.Controls.Add(this.GroupBox7);
			this.Panel2.Controls.Add(this.Button141);
			this.Panel2.BorderStyle = BorderStyle.FixedSingle;
			this.Panel2.Location = new Point(104, 64);
			this.Panel2.Name = "Panel2";
			this.Panel2.Size = new Size(182, 90);
			this.Panel2.TabIndex = 37;
			this.Panel2.Visible = false;
			//
			//Panel3
			//
			this.Panel3.Controls.Add(this.GroupBox6);
			this.Panel3.Controls.Add(this.Button224);
			this.Panel3.Controls.Add(this.Button36);
			this.Panel3.Controls.Add(this.Button37);
			this.Panel3.Controls.Add(this.Button108);
			this.Panel3.Controls.Add(this.GroupBox110);
			this.Panel3.BorderStyle = BorderStyle.FixedSingle;
			this.Panel3.Location = new Point(104, 64);
			this.Panel3.Name = "Panel3";
			this.Panel3.Size = new Size(691, 115);
			this.Panel3.TabIndex = 38;
			this.Panel3.Visible = false;
			//
			//Panel10
			//
			this.Panel10.Controls.Add(this.Button225);
			this.Panel10.Controls.Add(this.Button240);
			this.Panel10.Controls.Add(this.Button241);
			this.Panel10.Controls.Add(this.Button242);
			this.Panel10.Controls.Add(this.NumericUpDown7);
			this.Panel10.Controls.Add(this.NumericUpDown9);
			this.Panel10.Controls.Add(this.Button33);
			this.Panel10.Controls.Add(this.Button34);
			this.Panel10.Controls.Add(this.Button35);
			this.Panel10.Controls.Add(this.Button91);
			this.Panel10.Controls.Add(this.Button92);
			this.Panel10.Controls.Add(this.Button94);
			this.Panel10.Controls.Add(this.Button95);
			this.Panel10.Controls.Add(this.Button96);
			this.Panel10.Controls.Add(this.Button97);
			this.Panel10.Controls.Add(this.Button98);
			this.Panel10.Controls.Add(this.Button99);
			this.Panel10.Controls.Add(this.Button100);
			this.Panel10.Controls.Add(this.Button101);
			this.Panel10.Controls.Add(this.Button102);
			this.Panel10.Controls.Add(this.Button103);
			this.Panel10.Controls.Add(this.Button106);
			this.Panel10.BorderStyle = BorderStyle.FixedSingle;
			this.Panel10.Location = new Point(104, 64);
			this.Panel10.Name = "Panel10";
			this.Panel10.Size = new Size(691, 147);
			this.Panel10.TabIndex = 39;
			this.Panel10.Visible = false;
			//
			//CheckBox64
			//
			this.CheckBox64.Location = new Point(8, 8);
			this.CheckBox64.Name = "CheckBox64";
			this.CheckBox64.Size = new Size(89, 20);
			this.CheckBox64.TabIndex = 0;
			this.CheckBox64.Text = "Mémoriser";
			//
			//Button48
			//
			this.Button48.Location = new Point(659, 28);
			this.Button48.Name = "Button48";
			this.Button48.Size = new Size(84, 23);
			this.Button48.TabIndex = 40;
			this.Button48.Text = "Aide souris";
			this.Button48.Click += this.Button48_Click;
			//
			//GroupBox16
			//
			this.GroupBox16.Controls.Add(this.RadioButton3);
			this.GroupBox16.Controls.Add(this.RadioButton4);
			this.GroupBox16.Location = new Point(101, 4);
			this.GroupBox16.Name = "GroupBox16";
			this.GroupBox16.Size = new Size(232, 40);
			this.GroupBox16.TabIndex = 1;
			this.GroupBox16.Text = "Couleur";
			//
			//GroupBox18
			//
			this.GroupBox18.Controls.Add(this.RadioButton7);
			this.GroupBox18.Controls.Add(this.RadioButton8);
			this.GroupBox18.Location = new Point(337, 4);
			this.GroupBox18.Name = "GroupBox18";
			this.GroupBox18.Size = new Size(232, 40);
			this.GroupBox18.TabIndex = 7;
			this.GroupBox18.Text = "Grille";
			//
			//GroupBox17
			//
			this.GroupBox17.Controls.Add(this.RadioButton6);
			this.GroupBox17.Controls.Add(this.RadioButton5);
			this.GroupBox17.Controls.Add(this.RadioButton19);
			this.GroupBox17.Controls.Add(this.RadioButton20);
			this.GroupBox17.Controls.Add(this.RadioButton21);
			this.GroupBox17.Location = new Point(101, 48);
			this.GroupBox17.Name = "GroupBox17";
			this.GroupBox17.Size = new Size(290, 40);
			this.GroupBox17.TabIndex = 9;
			this.GroupBox17.Text = "Format";
			//
			//Panel7
			//
			this.Panel7.Controls.Add(this.CheckBox64);
			this.Panel7.Controls.Add(this.GroupBox16);
			this.Panel7.Controls.Add(this.GroupBox17);
			this.Panel7.Controls.Add(this.GroupBox18);
			this.Panel7.Controls.Add(this.NumericUpDown18);
			this.Panel7.Controls.Add(this.Button78);
			this.Panel7.Controls.Add(this.NumericUpDown26);
			this.Panel7.Controls.Add(this.NumericUpDown31);
			this.Panel7.Controls.Add(this.CheckBox4);
			this.Panel7.Controls.Add(this.GroupBox72);
			this.Panel7.Controls.Add(this.Button157);
			this.Panel7.BorderStyle = BorderStyle.FixedSingle;
			this.Panel7.Location = new Point(104, 64);
			this.Panel7.Name = "Panel7";
			this.Panel7.Size = new Size(685, 150);
			this.Panel7.TabIndex = 41;
			this.Panel7.Visible = false;
			//
			//Button77
			//
			this.Button77.Location = new Point(877, 2);
			this.Button77.Name = "Button77";
			this.Button77.Size = new Size(84, 23);
			this.Button77.TabIndex = 42;
			this.Button77.Text = "Imprimer vue";
			this.Button77.Enabled = false;
			this.Button77.Click += this.Button77_Click;
			//
			//RadioButton3
			//
			this.RadioButton3.Location = new Point(6, 15);
			this.RadioButton3.Name = "RadioButton3";
			this.RadioButton3.Size = new Size(110, 20);
			this.RadioButton3.TabIndex = 0;
			this.RadioButton3.Text = "Noir et blanc";
			this.RadioButton3.CheckedChanged += this.RadioButton3_CheckedChanged;
			//
			//RadioButton4
			//
			this.RadioButton4.Location = new Point(120, 15);
			this.RadioButton4.Name = "RadioButton4";
			this.RadioButton4.Size = new Size(100, 20);
			this.RadioButton4.TabIndex = 1;
			this.RadioButton4.Text = "Couleur";
			this.RadioButton4.CheckedChanged += this.RadioButton4_CheckedChanged;
			//
			//RadioButton5
			//
			this.RadioButton5.Location = new Point(62, 15);
			this.RadioButton5.Name = "RadioButton5";
			this.RadioButton5.Size = new Size(54, 20);
			this.RadioButton5.TabIndex = 1;
			this.RadioButton5.Text = "A3";
			this.RadioButton5.CheckedChanged += this.RadioButton5_CheckedChanged;
			//
			//RadioButton6
			//
			this.RadioButton6.Location = new Point(6, 15);
			this.RadioButton6.Name = "RadioButton6";
			this.RadioButton6.Size = new Size(54, 20);
			this.RadioButton6.TabIndex = 0;
			this.RadioButton6.Text = "A4";
			this.RadioButton6.CheckedChanged += this.RadioButton6_CheckedChanged;
			this.RadioButton6.Checked = true;
			//
			//NumericUpDown18
			//
			this.NumericUpDown18.DecimalPlaces = 2;
			this.NumericUpDown18.Location = new Point(597, 8);
			this.NumericUpDown18.Maximum = 1000000000;
			this.NumericUpDown18.Minimum = -1000000000;
			this.NumericUpDown18.Name = "NumericUpDown18";
			this.NumericUpDown18.Value = 50;
			this.NumericUpDown18.Size = new Size(80, 20);
			this.NumericUpDown18.TabIndex = 5;
			this.NumericUpDown18.KeyPress += this.NumericUpDown18_KeyPress;
			this.NumericUpDown18.MouseHover += this.NumericUpDown18_ValueMouseHover;
			//
			//Button78
			//
			this.Button78.Location = new Point(8, 32);
			this.Button78.Name = "Button78";
			this.Button78.Size = new Size(89, 23);
			this.Button78.TabIndex = 6;
			this.Button78.Text = "Mise en page";
			this.Button78.Click += this.Button78_Click;
			//
			//RadioButton7
			//
			this.RadioButton7.Location = new Point(6, 15);
			this.RadioButton7.Name = "RadioButton7";
			this.RadioButton7.Size = new Size(110, 20);
			this.RadioButton7.TabIndex = 0;
			this.RadioButton7.Text = "Avec grille";
			this.RadioButton7.CheckedChanged += this.RadioButton7_CheckedChanged;
			//
			//RadioButton8
			//
			this.RadioButton8.Location = new Point(120, 15);
			this.RadioButton8.Name = "RadioButton8";
			this.RadioButton8.Size = new Size(100, 20);
			this.RadioButton8.TabIndex = 1;
			this.RadioButton8.Text = "Sans grille";
			this.RadioButton8.CheckedChanged += this.RadioButton8_CheckedChanged;
			//
			//RadioButton19
			//
			this.RadioButton19.Location = new Point(118, 15);
			this.RadioButton19.Name = "RadioButton19";
			this.RadioButton19.Size = new Size(54, 20);
			this.RadioButton19.TabIndex = 2;
			this.RadioButton19.Text = "A2";
			this.RadioButton19.CheckedChanged += this.RadioButton19_CheckedChanged;
			//
			//RadioButton20
			//
			this.RadioButton20.Location = new Point(174, 15);
			this.RadioButton20.Name = "RadioButton20";
			this.RadioButton20.Size = new Size(54, 20);
			this.RadioButton20.TabIndex = 3;
			this.RadioButton20.Text = "A1";
			this.RadioButton20.CheckedChanged += this.RadioButton20_CheckedChanged;
			//
			//RadioButton21
			//
			this.RadioButton21.Location = new Point(230, 15);
			this.RadioButton21.Name = "RadioButton21";
			this.RadioButton21.Size = new Size(54, 20);
			this.RadioButton21.TabIndex = 4;
			this.RadioButton21.Text = "A0";
			this.RadioButton21.CheckedChanged += this.RadioButton21_CheckedChanged;
			//
			//NumericUpDown26
			//
			this.NumericUpDown26.DecimalPlaces = 2;
			this.NumericUpDown26.Location = new Point(8, 96);
			this.NumericUpDown26.Maximum = 1000000000;
			this.NumericUpDown26.Minimum = -1000000000;
			this.NumericUpDown26.Name = "NumericUpDown26";
			this.NumericUpDown26.Value = 1;
			this.NumericUpDown26.Size = new Size(80, 20);
			this.NumericUpDown26.TabIndex = 12;
			//
			//NumericUpDown31
			//
			this.NumericUpDown31.DecimalPlaces = 2;
			this.NumericUpDown31.Location = new Point(92, 96);
			this.NumericUpDown31.Maximum = 1000000000;
			this.NumericUpDown31.Minimum = -1000000000;
			this.NumericUpDown31.Name = "NumericUpDown31";
			this.NumericUpDown31.Size = new Size(80, 20);
			this.NumericUpDown31.TabIndex = 13;
			//
			//CheckBox4
			//
			this.CheckBox4.Location = new Point(176, 96);
			this.CheckBox4.Name = "CheckBox4";
			this.CheckBox4.Size = new Size(82, 20);
			this.CheckBox4.TabIndex = 14;
			this.CheckBox4.Text = "Cartouche";
			//
			//TextBox12
			//
			this.TextBox12.Location = new Point(6, 15);
			this.TextBox12.Name = "TextBox12";
			this.TextBox12.Size = new Size(100, 20);
			this.TextBox12.TabIndex = 0;
			//
			//TextBox13
			//
			this.TextBox13.Location = new Point(110, 15);
			this.TextBox13.Name = "TextBox13";
			this.TextBox13.Size = new Size(100, 20);
			this.TextBox13.TabIndex = 1;
			//
			//NumericUpDown50
			//
			this.NumericUpDown50.Location = new Point(214, 15);
			this.NumericUpDown50.Maximum = 1000000000;
			this.NumericUpDown50.Minimum = -1000000000;
			this.NumericUpDown50.Name = "NumericUpDown50";
			this.NumericUpDown50.Value = 10;
			this.NumericUpDown50.Size = new Size(80, 20);
			this.NumericUpDown50.TabIndex = 2;
			//
			//NumericUpDown51
			//
			this.NumericUpDown51.Location = new Point(298, 15);
			this.NumericUpDown51.Maximum = 1000000000;
			this.NumericUpDown51.Minimum = -1000000000;
			this.NumericUpDown51.Name = "NumericUpDown51";
			this.NumericUpDown51.Value = 185;
			this.NumericUpDown51.Size = new Size(80, 20);
			this.NumericUpDown51.TabIndex = 3;
			//
			//GroupBox72
			//
			this.GroupBox72.Controls.Add(this.TextBox12);
			this.GroupBox72.Controls.Add(this.TextBox13);
			this.GroupBox72.Controls.Add(this.NumericUpDown50);
			this.GroupBox72.Controls.Add(this.NumericUpDown51);
			this.GroupBox72.Location = new Point(262, 92);
			this.GroupBox72.Name = "GroupBox72";
			this.GroupBox72.Size = new Size(384, 44);
			this.GroupBox72.TabIndex = 19;
			this.GroupBox72.Text = "Cartouche : titre, plan n°, X et Y (mm)";
			this.LabelEchelle.Location = new Point(573, 30);
			this.LabelEchelle.Name = "LabelEchelle";
			this.LabelEchelle.Size = new Size(108, 16);
			this.LabelEchelle.Text = "Échelle 1/...";
			this.Panel7.Controls.Add(this.LabelEchelle);
			this.LabelRatioImprime.Location = new Point(8, 78);
			this.LabelRatioImprime.Name = "LabelRatioImprime";
			this.LabelRatioImprime.Size = new Size(84, 16);
			this.LabelRatioImprime.Text = "Taille textes";
			this.Panel7.Controls.Add(this.LabelRatioImprime);
			this.LabelRatioEcri.Location = new Point(92, 120);
			this.LabelRatioEcri.Name = "LabelRatioEcri";
			this.LabelRatioEcri.Size = new Size(80, 16);
			this.LabelRatioEcri.Text = "Ratio écriture";
			this.Panel7.Controls.Add(this.LabelRatioEcri);
			//
			//Label173
			//
			this.Label173.Location = new Point(578, 404);
			this.Label173.Name = "Label173";
			this.Label173.Size = new Size(29, 16);
			this.Label173.TabIndex = 20;
			this.Label173.Text = "Fait";
			//
			//Label174
			//
			this.Label174.Location = new Point(611, 404);
			this.Label174.Name = "Label174";
			this.Label174.Size = new Size(29, 16);
			this.Label174.TabIndex = 21;
			this.Label174.Text = "Fait";
			//
			//Label175
			//
			this.Label175.Location = new Point(8, 431);
			this.Label175.Name = "Label175";
			this.Label175.Size = new Size(54, 16);
			this.Label175.TabIndex = 22;
			this.Label175.Text = "";
			//
			//Label176
			//
			this.Label176.Location = new Point(66, 431);
			this.Label176.Name = "Label176";
			this.Label176.Size = new Size(160, 16);
			this.Label176.TabIndex = 23;
			//
			//Label177
			//
			this.Label177.Location = new Point(230, 431);
			this.Label177.Name = "Label177";
			this.Label177.Size = new Size(54, 16);
			this.Label177.TabIndex = 24;
			this.Label177.Text = "";
			//
			//Label178
			//
			this.Label178.Location = new Point(288, 431);
			this.Label178.Name = "Label178";
			this.Label178.Size = new Size(54, 16);
			this.Label178.TabIndex = 25;
			this.Label178.Text = "";
			//
			//Button278
			//
			this.Button278.Location = new Point(346, 431);
			this.Button278.Name = "Button278";
			this.Button278.Size = new Size(64, 23);
			this.Button278.TabIndex = 26;
			this.Button278.Text = "BARRE";
			//
			//Button284
			//
			this.Button284.Location = new Point(414, 431);
			this.Button284.Name = "Button284";
			this.Button284.Size = new Size(64, 23);
			this.Button284.TabIndex = 27;
			this.Button284.Text = "NOEUD";
			//
			//Panel38
			//
			this.Panel38.Controls.Add(this.Button413);
			this.Panel38.Controls.Add(this.Label181);
			this.Panel38.Controls.Add(this.Button285);
			this.Panel38.Controls.Add(this.Button286);
			this.Panel38.Controls.Add(this.Label180);
			this.Panel38.Controls.Add(this.Label183);
			this.Panel38.Controls.Add(this.Label184);
			this.Panel38.Controls.Add(this.Label185);
			this.Panel38.Controls.Add(this.Button287);
			this.Panel38.Controls.Add(this.PictureBox85);
			this.Panel38.Controls.Add(this.Label187);
			this.Panel38.Controls.Add(this.CheckBox45);
			this.Panel38.Controls.Add(this.CheckBox50);
			this.Panel38.Controls.Add(this.CheckBox51);
			this.Panel38.Controls.Add(this.CheckBox46);
			this.Panel38.Controls.Add(this.NumericUpDown75);
			this.Panel38.Controls.Add(this.NumericUpDown77);
			this.Panel38.Controls.Add(this.GroupBox88);
			this.Panel38.Controls.Add(this.GroupBox89);
			this.Panel38.Controls.Add(this.GroupBox90);
			this.Panel38.Controls.Add(this.GroupBox91);
			this.Panel38.Controls.Add(this.Label195);
			this.Panel38.Controls.Add(this.Label196);
			this.Panel38.Controls.Add(this.Label197);
			this.Panel38.Controls.Add(this.Label198);
			this.Panel38.Controls.Add(this.Label199);
			this.Panel38.Controls.Add(this.Label200);
			this.Panel38.Controls.Add(this.Label201);
			this.Panel38.Controls.Add(this.Label202);
			this.Panel38.Controls.Add(this.Label203);
			this.Panel38.Controls.Add(this.Label204);
			this.Panel38.Controls.Add(this.Label205);
			this.Panel38.Controls.Add(this.Label206);
			this.Panel38.Controls.Add(this.Label207);
			this.Panel38.Controls.Add(this.PictureBox87);
			this.Panel38.Controls.Add(this.GroupBox92);
			this.Panel38.Controls.Add(this.GroupBox93);
			this.Panel38.Controls.Add(this.Button488);
			this.Panel38.BorderStyle = BorderStyle.FixedSingle;
			this.Panel38.Location = new Point(104, 64);
			this.Panel38.Name = "Panel38";
			this.Panel38.Size = new Size(700, 374);
			this.Panel38.TabIndex = 43;
			this.Panel38.Visible = false;
			//
			//Label181
			//
			this.Label181.Location = new Point(229, 8);
			this.Label181.Name = "Label181";
			this.Label181.Size = new Size(54, 16);
			this.Label181.TabIndex = 1;
			this.Label181.Text = "";
			//
			//Button285
			//
			this.Button285.Location = new Point(287, 8);
			this.Button285.Name = "Button285";
			this.Button285.Size = new Size(160, 23);
			this.Button285.TabIndex = 2;
			this.Button285.Text = "ISICAL / Calculs ISICAL";
			//
			//Button286
			//
			this.Button286.Location = new Point(451, 8);
			this.Button286.Name = "Button286";
			this.Button286.Size = new Size(135, 23);
			this.Button286.TabIndex = 3;
			this.Button286.Text = "BARRES de profil N°";
			//
			//Label180
			//
			this.Label180.Location = new Point(8, 35);
			this.Label180.Name = "Label180";
			this.Label180.Size = new Size(160, 16);
			this.Label180.TabIndex = 4;
			//
			//Label183
			//
			this.Label183.Location = new Point(172, 35);
			this.Label183.Name = "Label183";
			this.Label183.Size = new Size(160, 16);
			this.Label183.TabIndex = 5;
			//
			//Label184
			//
			this.Label184.Location = new Point(336, 35);
			this.Label184.Name = "Label184";
			this.Label184.Size = new Size(54, 16);
			this.Label184.TabIndex = 6;
			this.Label184.Text = "";
			//
			//Label185
			//
			this.Label185.Location = new Point(394, 35);
			this.Label185.Name = "Label185";
			this.Label185.Size = new Size(54, 16);
			this.Label185.TabIndex = 7;
			this.Label185.Text = "";
			//
			//Button287
			//
			this.Button287.Location = new Point(452, 35);
			this.Button287.Name = "Button287";
			this.Button287.Size = new Size(154, 23);
			this.Button287.TabIndex = 8;
			this.Button287.Text = "Il faut un code profil";
			//
			//CheckBox45
			//
			this.CheckBox45.Location = new Point(8, 60);
			this.CheckBox45.Name = "CheckBox45";
			this.CheckBox45.Size = new Size(89, 20);
			this.CheckBox45.TabIndex = 0;
			this.CheckBox45.Text = "Catalogue";
			//
			//CheckBox46
			//
			this.CheckBox46.Location = new Point(287, 60);
			this.CheckBox46.Name = "CheckBox46";
			this.CheckBox46.Size = new Size(89, 20);
			this.CheckBox46.TabIndex = 0;
			this.CheckBox46.Text = "Bois";
			//
			//PictureBox85
			//
			this.PictureBox85.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox85.Location = new Point(610, 35);
			this.PictureBox85.Name = "PictureBox85";
			this.PictureBox85.Size = new Size(48, 48);
			this.PictureBox85.TabIndex = 9;
			//
			//NumericUpDown75
			//
			this.NumericUpDown75.DecimalPlaces = 2;
			this.NumericUpDown75.Location = new Point(380, 60);
			this.NumericUpDown75.Maximum = 1000000000;
			this.NumericUpDown75.Minimum = -1000000000;
			this.NumericUpDown75.Name = "NumericUpDown75";
			this.NumericUpDown75.Size = new Size(80, 20);
			this.NumericUpDown75.TabIndex = 1;
			//
			//Label187
			//
			this.Label187.Location = new Point(8, 87);
			this.Label187.Name = "Label187";
			this.Label187.Size = new Size(54, 16);
			this.Label187.TabIndex = 10;
			this.Label187.Text = "";
			//
			//GroupBox88
			//
			this.GroupBox88.Controls.Add(this.NumericUpDown76);
			this.GroupBox88.Controls.Add(this.Label188);
			this.GroupBox88.Controls.Add(this.TextBox16);
			this.GroupBox88.Controls.Add(this.RadioButton103);
			this.GroupBox88.Controls.Add(this.RadioButton104);
			this.GroupBox88.Controls.Add(this.RadioButton105);
			this.GroupBox88.Location = new Point(8, 112);
			this.GroupBox88.Name = "GroupBox88";
			this.GroupBox88.Size = new Size(621, 48);
			this.GroupBox88.TabIndex = 11;
			this.GroupBox88.Text = "Profil du catalogue";
			this.GroupBox88.Visible = false;
			//
			//NumericUpDown76
			//
			this.NumericUpDown76.DecimalPlaces = 2;
			this.NumericUpDown76.Location = new Point(8, 20);
			this.NumericUpDown76.Maximum = 1000000000;
			this.NumericUpDown76.Minimum = -1000000000;
			this.NumericUpDown76.Name = "NumericUpDown76";
			this.NumericUpDown76.Size = new Size(80, 20);
			this.NumericUpDown76.TabIndex = 2;
			//
			//Label188
			//
			this.Label188.Location = new Point(92, 20);
			this.Label188.Name = "Label188";
			this.Label188.Size = new Size(54, 16);
			this.Label188.TabIndex = 3;
			this.Label188.Text = "Nom";
			//
			//TextBox16
			//
			this.TextBox16.Location = new Point(150, 20);
			this.TextBox16.Name = "TextBox16";
			this.TextBox16.Size = new Size(100, 20);
			this.TextBox16.TabIndex = 4;
			//
			//CheckBox50
			//
			this.CheckBox50.Location = new Point(101, 60);
			this.CheckBox50.Name = "CheckBox50";
			this.CheckBox50.Size = new Size(89, 20);
			this.CheckBox50.TabIndex = 5;
			this.CheckBox50.Text = "Quelconque";
			//
			//CheckBox51
			//
			this.CheckBox51.Location = new Point(194, 60);
			this.CheckBox51.Name = "CheckBox51";
			this.CheckBox51.Size = new Size(89, 20);
			this.CheckBox51.TabIndex = 6;
			this.CheckBox51.Text = "Type 2";
			//
			//GroupBox89
			//
			this.GroupBox89.Controls.Add(this.NumericUpDown78);
			this.GroupBox89.Controls.Add(this.NumericUpDown82);
			this.GroupBox89.Controls.Add(this.NumericUpDown79);
			this.GroupBox89.Controls.Add(this.NumericUpDown80);
			this.GroupBox89.Controls.Add(this.NumericUpDown81);
			this.GroupBox89.Location = new Point(8, 112);
			this.GroupBox89.Name = "GroupBox89";
			this.GroupBox89.Size = new Size(621, 48);
			this.GroupBox89.TabIndex = 12;
			this.GroupBox89.Text = "Profil quelconque";
			this.GroupBox89.Visible = false;
			//
			//GroupBox90
			//
			this.GroupBox90.Location = new Point(8, 112);
			this.GroupBox90.Name = "GroupBox90";
			this.GroupBox90.Size = new Size(621, 48);
			this.GroupBox90.TabIndex = 13;
			this.GroupBox90.Text = "Profil bois";
			this.GroupBox90.Visible = false;
			//
			//GroupBox91
			//
			this.GroupBox91.Controls.Add(this.Label189);
			this.GroupBox91.Location = new Point(8, 112);
			this.GroupBox91.Name = "GroupBox91";
			this.GroupBox91.Size = new Size(621, 48);
			this.GroupBox91.TabIndex = 14;
			this.GroupBox91.Text = "Profil type 2";
			this.GroupBox91.Visible = false;
			//
			//NumericUpDown77
			//
			this.NumericUpDown77.DecimalPlaces = 2;
			this.NumericUpDown77.Location = new Point(464, 60);
			this.NumericUpDown77.Maximum = 1000000000;
			this.NumericUpDown77.Minimum = -1000000000;
			this.NumericUpDown77.Name = "NumericUpDown77";
			this.NumericUpDown77.Size = new Size(80, 20);
			this.NumericUpDown77.TabIndex = 0;
			//
			//Label189
			//
			this.Label189.Location = new Point(92, 20);
			this.Label189.Name = "Label189";
			this.Label189.Size = new Size(54, 16);
			this.Label189.TabIndex = 1;
			this.Label189.Text = "";
			//
			//RadioButton103
			//
			this.RadioButton103.Location = new Point(254, 20);
			this.RadioButton103.Name = "RadioButton103";
			this.RadioButton103.Size = new Size(114, 20);
			this.RadioButton103.TabIndex = 2;
			this.RadioButton103.Text = "Axe fort";
			//
			//RadioButton104
			//
			this.RadioButton104.Location = new Point(372, 20);
			this.RadioButton104.Name = "RadioButton104";
			this.RadioButton104.Size = new Size(114, 20);
			this.RadioButton104.TabIndex = 3;
			this.RadioButton104.Text = "Axe faible";
			//
			//RadioButton105
			//
			this.RadioButton105.Location = new Point(490, 20);
			this.RadioButton105.Name = "RadioButton105";
			this.RadioButton105.Size = new Size(114, 20);
			this.RadioButton105.TabIndex = 4;
			this.RadioButton105.Text = "Composé";
			//
			//Panel39
			//
			this.Panel39.Controls.Add(this.TextBox17);
			this.Panel39.Controls.Add(this.Label227);
			this.Panel39.Controls.Add(this.Label302);
			this.Panel39.Controls.Add(this.Label186);
			this.Panel39.Controls.Add(this.PictureBox86);
			this.Panel39.Controls.Add(this.Button289);
			this.Panel39.Controls.Add(this.Panel40);
			this.Panel39.Controls.Add(this.Label190);
			this.Panel39.Controls.Add(this.Button294);
			this.Panel39.Controls.Add(this.GroupBox105);
			this.Panel39.Controls.Add(this.NumericUpDown74);
			this.Panel39.Controls.Add(this.Label192);
			this.Panel39.Controls.Add(this.Label193);
			this.Panel39.Controls.Add(this.Button296);
			this.Panel39.Controls.Add(this.Button371);
			this.Panel39.Controls.Add(this.Button372);
			this.Panel39.Controls.Add(this.Button373);
			this.Panel39.Controls.Add(this.Button374);
			this.Panel39.Controls.Add(this.Button481);
			this.Panel39.Controls.Add(this.Label306);
			this.Panel39.Controls.Add(this.Button410);
			this.Panel39.Controls.Add(this.Button411);
			this.Panel39.Controls.Add(this.Button412);
			this.Panel39.BorderStyle = BorderStyle.FixedSingle;
			this.Panel39.Location = new Point(104, 64);
			this.Panel39.Name = "Panel39";
			this.Panel39.Size = new Size(681, 269);
			this.Panel39.TabIndex = 44;
			this.Panel39.Visible = false;
			//
			//Label186
			//
			this.Label186.Location = new Point(172, 35);
			this.Label186.Name = "Label186";
			this.Label186.Size = new Size(54, 16);
			this.Label186.TabIndex = 9;
			this.Label186.Text = "";
			//
			//PictureBox86
			//
			this.PictureBox86.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox86.Location = new Point(230, 35);
			this.PictureBox86.Name = "PictureBox86";
			this.PictureBox86.Size = new Size(48, 48);
			this.PictureBox86.TabIndex = 10;
			//
			//Button289
			//
			this.Button289.Location = new Point(282, 35);
			this.Button289.Name = "Button289";
			this.Button289.Size = new Size(160, 23);
			this.Button289.TabIndex = 11;
			this.Button289.Text = "Charge Y uniforme Kg/ml";
			//
			//Panel40
			//
			this.Panel40.Controls.Add(this.Button288);
			this.Panel40.Controls.Add(this.Button290);
			this.Panel40.Controls.Add(this.Button291);
			this.Panel40.Controls.Add(this.Button292);
			this.Panel40.Controls.Add(this.Button293);
			this.Panel40.BorderStyle = BorderStyle.FixedSingle;
			this.Panel40.Location = new Point(8, 87);
			this.Panel40.Name = "Panel40";
			this.Panel40.Size = new Size(315, 93);
			this.Panel40.TabIndex = 12;
			//
			//Button288
			//
			this.Button288.Location = new Point(8, 8);
			this.Button288.Name = "Button288";
			this.Button288.Size = new Size(135, 23);
			this.Button288.TabIndex = 0;
			this.Button288.Text = "Charge verticale Kg";
			//
			//Button290
			//
			this.Button290.Location = new Point(147, 8);
			this.Button290.Name = "Button290";
			this.Button290.Size = new Size(160, 23);
			this.Button290.TabIndex = 1;
			this.Button290.Text = "Charge P uniforme Kg/ml";
			//
			//Button291
			//
			this.Button291.Location = new Point(8, 35);
			this.Button291.Name = "Button291";
			this.Button291.Size = new Size(148, 23);
			this.Button291.TabIndex = 2;
			this.Button291.Text = "Charge horizontale Kg";
			//
			//Button292
			//
			this.Button292.Location = new Point(160, 35);
			this.Button292.Name = "Button292";
			this.Button292.Size = new Size(85, 23);
			this.Button292.TabIndex = 3;
			this.Button292.Text = "Moment M.Kg";
			//
			//Button293
			//
			this.Button293.Location = new Point(8, 62);
			this.Button293.Name = "Button293";
			this.Button293.Size = new Size(160, 23);
			this.Button293.TabIndex = 4;
			this.Button293.Text = "Charge X uniforme Kg/ml";
			//
			//Label190
			//
			this.Label190.Location = new Point(327, 87);
			this.Label190.Name = "Label190";
			this.Label190.Size = new Size(111, 16);
			this.Label190.TabIndex = 13;
			this.Label190.Text = "Cas de charges N°";
			//
			//Button294
			//
			this.Button294.Location = new Point(442, 87);
			this.Button294.Name = "Button294";
			this.Button294.Size = new Size(211, 23);
			this.Button294.TabIndex = 14;
			this.Button294.Text = "Cas de charges / Calculs ISICAL";
			//
			//Panel41
			//
			this.Panel41.Controls.Add(this.GroupBox96);
			this.Panel41.Controls.Add(this.Button316);
			this.Panel41.Controls.Add(this.Button317);
			this.Panel41.Controls.Add(this.Button319);
			this.Panel41.Controls.Add(this.Label303);
			this.Panel41.Controls.Add(this.Label191);
			this.Panel41.Controls.Add(this.Button295);
			this.Panel41.Controls.Add(this.Label194);
			this.Panel41.BorderStyle = BorderStyle.FixedSingle;
			this.Panel41.Location = new Point(104, 64);
			this.Panel41.Name = "Panel41";
			this.Panel41.Size = new Size(248, 448);
			this.Panel41.TabIndex = 45;
			this.Panel41.Visible = false;
			//
			//Label191
			//
			this.Label191.Location = new Point(188, 35);
			this.Label191.Name = "Label191";
			this.Label191.Size = new Size(54, 16);
			this.Label191.TabIndex = 4;
			this.Label191.Text = "";
			//
			//Button295
			//
			this.Button295.Location = new Point(8, 62);
			this.Button295.Name = "Button295";
			this.Button295.Size = new Size(64, 23);
			this.Button295.TabIndex = 5;
			this.Button295.Text = "ISICAL";
			//
			//NumericUpDown74
			//
			this.NumericUpDown74.Location = new Point(8, 184);
			this.NumericUpDown74.Maximum = 1000000000;
			this.NumericUpDown74.Minimum = -1000000000;
			this.NumericUpDown74.Name = "NumericUpDown74";
			this.NumericUpDown74.Size = new Size(80, 20);
			this.NumericUpDown74.TabIndex = 15;
			//
			//Label192
			//
			this.Label192.Location = new Point(92, 184);
			this.Label192.Name = "Label192";
			this.Label192.Size = new Size(24, 16);
			this.Label192.TabIndex = 16;
			this.Label192.Text = "Kg";
			//
			//Label193
			//
			this.Label193.Location = new Point(120, 184);
			this.Label193.Name = "Label193";
			this.Label193.Size = new Size(230, 30);
			this.Label193.TabIndex = 17;
			this.Label193.Text = "Charge horizontale sur noeud (positive";
			//
			//Button296
			//
			this.Button296.Location = new Point(354, 184);
			this.Button296.Name = "Button296";
			this.Button296.Size = new Size(230, 23);
			this.Button296.TabIndex = 18;
			this.Button296.Text = "Passe au Cas de charges suivant N°";
			//
			//Label194
			//
			this.Label194.Location = new Point(76, 62);
			this.Label194.Name = "Label194";
			this.Label194.Size = new Size(54, 16);
			this.Label194.TabIndex = 6;
			this.Label194.Text = "";
			//
			//NumericUpDown78
			//
			this.NumericUpDown78.DecimalPlaces = 2;
			this.NumericUpDown78.Location = new Point(8, 20);
			this.NumericUpDown78.Maximum = 1000000000;
			this.NumericUpDown78.Minimum = -1000000000;
			this.NumericUpDown78.Name = "NumericUpDown78";
			this.NumericUpDown78.Size = new Size(80, 20);
			this.NumericUpDown78.TabIndex = 7;
			//
			//NumericUpDown79
			//
			this.NumericUpDown79.DecimalPlaces = 2;
			this.NumericUpDown79.Location = new Point(176, 20);
			this.NumericUpDown79.Maximum = 1000000000;
			this.NumericUpDown79.Minimum = -1000000000;
			this.NumericUpDown79.Name = "NumericUpDown79";
			this.NumericUpDown79.Size = new Size(80, 20);
			this.NumericUpDown79.TabIndex = 8;
			//
			//NumericUpDown80
			//
			this.NumericUpDown80.DecimalPlaces = 2;
			this.NumericUpDown80.Location = new Point(260, 20);
			this.NumericUpDown80.Maximum = 1000000000;
			this.NumericUpDown80.Minimum = -1000000000;
			this.NumericUpDown80.Name = "NumericUpDown80";
			this.NumericUpDown80.Size = new Size(80, 20);
			this.NumericUpDown80.TabIndex = 9;
			//
			//NumericUpDown81
			//
			this.NumericUpDown81.DecimalPlaces = 2;
			this.NumericUpDown81.Location = new Point(344, 20);
			this.NumericUpDown81.Maximum = 1000000000;
			this.NumericUpDown81.Minimum = -1000000000;
			this.NumericUpDown81.Name = "NumericUpDown81";
			this.NumericUpDown81.Size = new Size(80, 20);
			this.NumericUpDown81.TabIndex = 10;
			//
			//NumericUpDown82
			//
			this.NumericUpDown82.DecimalPlaces = 2;
			this.NumericUpDown82.Location = new Point(92, 20);
			this.NumericUpDown82.Maximum = 1000000000;
			this.NumericUpDown82.Minimum = -1000000000;
			this.NumericUpDown82.Name = "NumericUpDown82";
			this.NumericUpDown82.Size = new Size(80, 20);
			this.NumericUpDown82.TabIndex = 11;
			//
			//Button154
			//
			this.Button154.Location = new Point(452, 219);
			this.Button154.Name = "Button154";
			this.Button154.Size = new Size(198, 23);
			this.Button154.TabIndex = 11;
			this.Button154.Text = "AUTRE BARRE de MEME TYPE avec";
			//
			//GroupBox45
			//
			this.GroupBox45.Controls.Add(this.RadioButton50);
			this.GroupBox45.Controls.Add(this.PictureBox51);
			this.GroupBox45.Controls.Add(this.PictureBox52);
			this.GroupBox45.Controls.Add(this.PictureBox53);
			this.GroupBox45.Controls.Add(this.PictureBox54);
			this.GroupBox45.Controls.Add(this.PictureBox56);
			this.GroupBox45.Location = new Point(8, 87);
			this.GroupBox45.Name = "GroupBox45";
			this.GroupBox45.Size = new Size(331, 128);
			this.GroupBox45.TabIndex = 9;
			this.GroupBox45.Text = "Types de découpe";
			//
			//RadioButton45
			//
			this.RadioButton45.Location = new Point(343, 87);
			this.RadioButton45.Name = "RadioButton45";
			this.RadioButton45.Size = new Size(107, 20);
			this.RadioButton45.TabIndex = 10;
			this.RadioButton45.Text = "Verticale";
			//
			//RadioButton46
			//
			this.RadioButton46.Location = new Point(454, 87);
			this.RadioButton46.Name = "RadioButton46";
			this.RadioButton46.Size = new Size(107, 20);
			this.RadioButton46.TabIndex = 11;
			this.RadioButton46.Text = "Horizontale";
			//
			//RadioButton47
			//
			this.RadioButton47.Location = new Point(565, 87);
			this.RadioButton47.Name = "RadioButton47";
			this.RadioButton47.Size = new Size(107, 20);
			this.RadioButton47.TabIndex = 12;
			this.RadioButton47.Text = "Bissectrice";
			//
			//RadioButton49
			//
			this.RadioButton49.Location = new Point(8, 219);
			this.RadioButton49.Name = "RadioButton49";
			this.RadioButton49.Size = new Size(107, 20);
			this.RadioButton49.TabIndex = 13;
			this.RadioButton49.Text = "Par 1 plan";
			//
			//RadioButton50
			//
			this.RadioButton50.Location = new Point(8, 20);
			this.RadioButton50.Name = "RadioButton50";
			this.RadioButton50.Size = new Size(107, 20);
			this.RadioButton50.TabIndex = 0;
			this.RadioButton50.Text = "Les 2 côtés";
			//
			//PictureBox51
			//
			this.PictureBox51.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox51.Location = new Point(119, 20);
			this.PictureBox51.Name = "PictureBox51";
			this.PictureBox51.Size = new Size(48, 48);
			this.PictureBox51.TabIndex = 1;
			this.ToolTip1.SetToolTip(this.PictureBox51, "Découpe verticale extrémité de poutre");
			//
			//PictureBox52
			//
			this.PictureBox52.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox52.Location = new Point(171, 20);
			this.PictureBox52.Name = "PictureBox52";
			this.PictureBox52.Size = new Size(48, 48);
			this.PictureBox52.TabIndex = 2;
			this.ToolTip1.SetToolTip(this.PictureBox52, "Découpe horizontale extrémité de poutre");
			//
			//PictureBox53
			//
			this.PictureBox53.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox53.Location = new Point(223, 20);
			this.PictureBox53.Name = "PictureBox53";
			this.PictureBox53.Size = new Size(48, 48);
			this.PictureBox53.TabIndex = 3;
			this.ToolTip1.SetToolTip(this.PictureBox53, "Découpe poteau ou poutre par 1 PLAN");
			//
			//PictureBox54
			//
			this.PictureBox54.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox54.Location = new Point(275, 20);
			this.PictureBox54.Name = "PictureBox54";
			this.PictureBox54.Size = new Size(48, 48);
			this.PictureBox54.TabIndex = 4;
			this.ToolTip1.SetToolTip(this.PictureBox54, "Découpe POUTRE et POTEAU/POUTRE selon BISSECTRICE");
			//
			//RadioButton51
			//
			this.RadioButton51.Location = new Point(119, 219);
			this.RadioButton51.Name = "RadioButton51";
			this.RadioButton51.Size = new Size(107, 20);
			this.RadioButton51.TabIndex = 14;
			this.RadioButton51.Text = "Ligne toiture";
			//
			//PictureBox56
			//
			this.PictureBox56.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox56.Location = new Point(8, 72);
			this.PictureBox56.Name = "PictureBox56";
			this.PictureBox56.Size = new Size(48, 48);
			this.PictureBox56.TabIndex = 5;
			this.ToolTip1.SetToolTip(this.PictureBox56, "Découpe poteau par 1 ligne de TOITURE");
			//
			//GroupBox46
			//
			this.GroupBox46.Controls.Add(this.PictureBox55);
			this.GroupBox46.Location = new Point(584, 351);
			this.GroupBox46.Name = "GroupBox46";
			this.GroupBox46.Size = new Size(68, 76);
			this.GroupBox46.TabIndex = 12;
			this.GroupBox46.Text = "Profil";
			this.GroupBox46.Visible = false;
			//
			//PictureBox55
			//
			this.PictureBox55.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox55.Location = new Point(8, 20);
			this.PictureBox55.Name = "PictureBox55";
			this.PictureBox55.Size = new Size(48, 48);
			this.PictureBox55.TabIndex = 0;
			//
			//GroupBox47
			//
			this.GroupBox47.Controls.Add(this.RadioButton52);
			this.GroupBox47.Controls.Add(this.RadioButton59);
			this.GroupBox47.Controls.Add(this.PictureBox57);
			this.GroupBox47.Controls.Add(this.Button155);
			this.GroupBox47.Controls.Add(this.PictureBox50);
			this.GroupBox47.Controls.Add(this.PictureBox59);
			this.Panel1.Controls.Add(this.Button129);
			this.GroupBox47.Controls.Add(this.NumericUpDown62);
			this.GroupBox47.Controls.Add(this.NumericUpDown63);
			this.GroupBox47.Location = new Point(584, 351);
			this.GroupBox47.Name = "GroupBox47";
			this.GroupBox47.Size = new Size(319, 155);
			this.GroupBox47.TabIndex = 13;
			this.GroupBox47.Text = "Position du profil";
			this.GroupBox47.Visible = false;
			//
			//RadioButton52
			//
			this.RadioButton52.Location = new Point(8, 20);
			this.RadioButton52.Name = "RadioButton52";
			this.RadioButton52.Size = new Size(107, 20);
			this.RadioButton52.TabIndex = 0;
			this.RadioButton52.Text = "Vertical";
			//
			//RadioButton59
			//
			this.RadioButton59.Location = new Point(119, 20);
			this.RadioButton59.Name = "RadioButton59";
			this.RadioButton59.Size = new Size(107, 20);
			this.RadioButton59.TabIndex = 1;
			this.RadioButton59.Text = "Horizontal";
			//
			//PictureBox57
			//
			this.PictureBox57.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox57.Location = new Point(230, 20);
			this.PictureBox57.Name = "PictureBox57";
			this.PictureBox57.Size = new Size(48, 48);
			this.PictureBox57.TabIndex = 2;
			//
			//Button155
			//
			this.Button155.Location = new Point(8, 72);
			this.Button155.Name = "Button155";
			this.Button155.Size = new Size(154, 23);
			this.Button155.TabIndex = 3;
			this.Button155.Text = "AUTRE BARRE à MODIFIER";
			//
			//RadioButton39
			//
			this.RadioButton39.Location = new Point(230, 219);
			this.RadioButton39.Name = "RadioButton39";
			this.RadioButton39.Size = new Size(107, 20);
			this.RadioButton39.TabIndex = 15;
			this.RadioButton39.Text = "Contre poteau";
			//
			//RadioButton40
			//
			this.RadioButton40.Location = new Point(341, 219);
			this.RadioButton40.Name = "RadioButton40";
			this.RadioButton40.Size = new Size(107, 20);
			this.RadioButton40.TabIndex = 16;
			this.RadioButton40.Text = "Sur poteau";
			//
			//PictureBox50
			//
			this.PictureBox50.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox50.Location = new Point(166, 72);
			this.PictureBox50.Name = "PictureBox50";
			this.PictureBox50.Size = new Size(48, 48);
			this.PictureBox50.TabIndex = 4;
			this.ToolTip1.SetToolTip(this.PictureBox50, "Découpe poutre et poteau CONTRE poteau");
			//
			//PictureBox59
			//
			this.PictureBox59.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox59.Location = new Point(218, 72);
			this.PictureBox59.Name = "PictureBox59";
			this.PictureBox59.Size = new Size(48, 48);
			this.PictureBox59.TabIndex = 5;
			this.ToolTip1.SetToolTip(this.PictureBox59, "Découpe poutre et poteau SUR poteau");
			//
			//RadioButton58
			//
			this.RadioButton58.Location = new Point(218, 20);
			this.RadioButton58.Name = "RadioButton58";
			this.RadioButton58.Size = new Size(101, 20);
			this.RadioButton58.TabIndex = 2;
			this.RadioButton58.Text = "Cachées";
			//
			//RadioButton61
			//
			this.RadioButton61.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.RadioButton61.Location = new Point(1193, 734);
			this.RadioButton61.Name = "RadioButton61";
			this.RadioButton61.Size = new Size(55, 20);
			this.RadioButton61.TabIndex = 46;
			this.RadioButton61.Text = "Rien";
			//
			//Button129
			//
			this.Button129.Location = new Point(0, 817);
			this.Button129.Name = "Button129";
			this.Button129.Size = new Size(102, 36);
			this.Button129.TabIndex = 6;
			this.Button129.Text = "Générateur d'épures";
			//
			//PictureBox60
			//
			this.PictureBox60.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox60.Location = new Point(104, 64);
			this.PictureBox60.Name = "PictureBox60";
			this.PictureBox60.Size = new Size(980, 730);
			this.PictureBox60.TabIndex = 47;
			this.PictureBox60.Visible = false;
			//
			//GroupBox42
			//
			this.GroupBox42.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.GroupBox42.Controls.Add(this.Button158);
			this.GroupBox42.Location = new Point(1136, 111);
			this.GroupBox42.Name = "GroupBox42";
			this.GroupBox42.Size = new Size(112, 45);
			this.GroupBox42.TabIndex = 48;
			this.GroupBox42.Text = "Calepinage";
			//
			//Button158
			//
			this.Button158.Location = new Point(4, 16);
			this.Button158.Name = "Button158";
			this.Button158.Size = new Size(104, 23);
			this.Button158.TabIndex = 0;
			this.Button158.Text = "CALEPINAGE";
			//
			//Panel22
			//
			this.Panel22.Controls.Add(this.Button508);
			this.Panel22.Controls.Add(this.Button159);
			this.Panel22.Controls.Add(this.Button160);
			this.Panel22.Controls.Add(this.Button161);
			this.Panel22.Controls.Add(this.Button162);
			this.Panel22.Controls.Add(this.Button163);
			this.Panel22.Controls.Add(this.Label38);
			this.Panel22.Controls.Add(this.Label58);
			this.Panel22.Controls.Add(this.Button164);
			this.Panel22.Controls.Add(this.Button202);
			this.Panel22.Controls.Add(this.Button203);
			this.Panel22.Controls.Add(this.Label85);
			this.Panel22.Controls.Add(this.Label86);
			this.Panel22.Controls.Add(this.Label87);
			this.Panel22.Controls.Add(this.Label120);
			this.Panel22.Controls.Add(this.Label121);
			this.Panel22.Controls.Add(this.Label123);
			this.Panel22.Controls.Add(this.Label138);
			this.Panel22.Controls.Add(this.Label139);
			this.Panel22.Controls.Add(this.Label39);
			this.Panel22.Controls.Add(this.ComboBox1);
			this.Panel22.BorderStyle = BorderStyle.FixedSingle;
			this.Panel22.Location = new Point(104, 64);
			this.Panel22.Name = "Panel22";
			this.Panel22.Size = new Size(683, 118);
			this.Panel22.TabIndex = 49;
			this.Panel22.Visible = false;
			//
			//Button159
			//
			this.Button159.Location = new Point(97, 8);
			this.Button159.Name = "Button159";
			this.Button159.Size = new Size(91, 23);
			this.Button159.TabIndex = 1;
			this.Button159.Text = "Saisie TOLES";
			//
			//Button160
			//
			this.Button160.Location = new Point(192, 8);
			this.Button160.Name = "Button160";
			this.Button160.Size = new Size(142, 23);
			this.Button160.TabIndex = 2;
			this.Button160.Text = "Afficher plan N° 1 à";
			//
			//Button161
			//
			this.Button161.Location = new Point(338, 8);
			this.Button161.Name = "Button161";
			this.Button161.Size = new Size(148, 23);
			this.Button161.TabIndex = 3;
			this.Button161.Text = "Travailler le plan N°";
			//
			//Button162
			//
			this.Button162.Location = new Point(490, 8);
			this.Button162.Name = "Button162";
			this.Button162.Size = new Size(154, 23);
			this.Button162.TabIndex = 4;
			this.Button162.Text = "Compléments de saisies";
			//
			//Button163
			//
			this.Button163.Location = new Point(8, 35);
			this.Button163.Name = "Button163";
			this.Button163.Size = new Size(64, 23);
			this.Button163.TabIndex = 5;
			this.Button163.Text = "ABANDON";
			//
			//Label38
			//
			this.Label38.Location = new Point(76, 35);
			this.Label38.Name = "Label38";
			this.Label38.Size = new Size(48, 16);
			this.Label38.TabIndex = 6;
			this.Label38.Text = "";
			//
			//Label58
			//
			this.Label58.Location = new Point(128, 35);
			this.Label58.Name = "Label58";
			this.Label58.Size = new Size(48, 16);
			this.Label58.TabIndex = 7;
			this.Label58.Text = "Plan N°";
			//
			//Button164
			//
			this.Button164.Location = new Point(180, 35);
			this.Button164.Name = "Button164";
			this.Button164.Size = new Size(129, 23);
			this.Button164.TabIndex = 8;
			this.Button164.Text = "Saisie Accessoires";
			//
			//Panel24
			//
			this.Panel24.Controls.Add(this.Button510);
			this.Panel24.Controls.Add(this.Label60);
			this.Panel24.Controls.Add(this.Label61);
			this.Panel24.Controls.Add(this.GroupBox48);
			this.Panel24.Controls.Add(this.GroupBox49);
			this.Panel24.Controls.Add(this.ComboBox2);
			this.Panel24.Controls.Add(this.NumericUpDown35);
			this.Panel24.Controls.Add(this.TextBox4);
			this.Panel24.Controls.Add(this.GroupBox50);
			this.Panel24.Controls.Add(this.Button166);
			this.Panel24.Controls.Add(this.Button169);
			this.Panel24.Controls.Add(this.Button170);
			this.Panel24.Controls.Add(this.Button171);
			this.Panel24.Controls.Add(this.Button172);
			this.Panel24.Controls.Add(this.GroupBox51);
			this.Panel24.Controls.Add(this.Button482);
			this.Panel24.BorderStyle = BorderStyle.FixedSingle;
			this.Panel24.Location = new Point(104, 64);
			this.Panel24.Name = "Panel24";
			this.Panel24.Size = new Size(635, 290);
			this.Panel24.TabIndex = 50;
			this.Panel24.Visible = false;
			//
			//Label60
			//
			this.Label60.Location = new Point(8, 36);
			this.Label60.Name = "Label60";
			this.Label60.Size = new Size(201, 16);
			this.Label60.TabIndex = 1;
			this.Label60.Text = "Plan";
			//
			//Label61
			//
			this.Label61.Location = new Point(117, 8);
			this.Label61.Name = "Label61";
			this.Label61.Size = new Size(92, 16);
			this.Label61.TabIndex = 2;
			this.Label61.Text = "Saisie tôle N°";
			//
			//GroupBox48
			//
			this.GroupBox48.Controls.Add(this.Button509);
			this.GroupBox48.Controls.Add(this.RadioButton63);
			this.GroupBox48.Controls.Add(this.RadioButton64);
			this.GroupBox48.Controls.Add(this.RadioButton65);
			this.GroupBox48.Controls.Add(this.Button165);
			this.GroupBox48.Location = new Point(213, 8);
			this.GroupBox48.Name = "GroupBox48";
			this.GroupBox48.Size = new Size(310, 78);
			this.GroupBox48.TabIndex = 3;
			this.GroupBox48.Text = "Sens de pose";
			//
			//RadioButton63
			//
			this.RadioButton63.Location = new Point(84, 20);
			this.RadioButton63.Name = "RadioButton63";
			this.RadioButton63.Size = new Size(107, 20);
			this.RadioButton63.TabIndex = 1;
			this.RadioButton63.Text = "RadioButton63";
			this.RadioButton63.Visible = false;
			//
			//RadioButton64
			//
			this.RadioButton64.Location = new Point(195, 20);
			this.RadioButton64.Name = "RadioButton64";
			this.RadioButton64.Size = new Size(107, 20);
			this.RadioButton64.TabIndex = 2;
			this.RadioButton64.Text = "Horizontale";
			//
			//RadioButton65
			//
			this.RadioButton65.Location = new Point(8, 47);
			this.RadioButton65.Name = "RadioButton65";
			this.RadioButton65.Size = new Size(107, 20);
			this.RadioButton65.TabIndex = 3;
			this.RadioButton65.Text = "Verticale";
			//
			//Button165
			//
			this.Button165.Location = new Point(119, 47);
			this.Button165.Name = "Button165";
			this.Button165.Size = new Size(79, 23);
			this.Button165.TabIndex = 4;
			this.Button165.Text = "Calepinage";
			//
			//GroupBox49
			//
			this.GroupBox51.Controls.Add(this.NumericUpDown37);
			this.GroupBox51.Controls.Add(this.Label63);
			this.GroupBox51.Controls.Add(this.Label64);
			this.GroupBox49.Location = new Point(8, 90);
			this.GroupBox49.Name = "GroupBox49";
			this.GroupBox49.Visible = false;
			this.GroupBox49.Size = new Size(306, 48);
			this.GroupBox49.TabIndex = 4;
			this.GroupBox49.Text = "Position tôle";
			//
			//ComboBox2
			//
			this.ComboBox2.Location = new Point(318, 90);
			this.ComboBox2.Name = "ComboBox2";
			this.ComboBox2.Size = new Size(121, 21);
			this.ComboBox2.TabIndex = 5;
			//
			//NumericUpDown35
			//
			this.NumericUpDown35.DecimalPlaces = 2;
			this.NumericUpDown35.Location = new Point(443, 90);
			this.NumericUpDown35.Maximum = 1000000000;
			this.NumericUpDown35.Minimum = -1000000000;
			this.NumericUpDown35.Name = "NumericUpDown35";
			this.NumericUpDown35.Size = new Size(80, 20);
			this.NumericUpDown35.TabIndex = 6;
			//
			//TextBox4
			//
			this.TextBox4.Location = new Point(527, 90);
			this.TextBox4.Name = "TextBox4";
			this.TextBox4.Size = new Size(100, 20);
			this.TextBox4.TabIndex = 7;
			//
			//NumericUpDown37
			//
			this.NumericUpDown37.DecimalPlaces = 2;
			this.NumericUpDown37.Location = new Point(166, 31);
			this.NumericUpDown37.Maximum = 1000000000;
			this.NumericUpDown37.Minimum = -1000000000;
			this.NumericUpDown37.Name = "NumericUpDown37";
			this.NumericUpDown37.Size = new Size(80, 20);
			this.NumericUpDown37.TabIndex = 0;
			//
			//Label63
			//
			this.Label63.Location = new Point(8, 14);
			this.Label63.Name = "Label63";
			this.Label63.Size = new Size(150, 16);
			this.Label63.TabIndex = 1;
			this.Label63.Text = "Position en bas";
			//
			//Label64
			//
			this.Label64.Location = new Point(166, 14);
			this.Label64.Name = "Label64";
			this.Label64.Size = new Size(150, 16);
			this.Label64.TabIndex = 2;
			this.Label64.Text = "Position en haut";
			//
			//GroupBox50
			//
			this.GroupBox50.Controls.Add(this.Label66);
			this.GroupBox50.Controls.Add(this.NumericUpDown39);
			this.GroupBox50.Controls.Add(this.Button167);
			this.GroupBox50.Controls.Add(this.Label65);
			this.GroupBox50.Controls.Add(this.NumericUpDown38);
			this.GroupBox50.Controls.Add(this.Button168);
			this.GroupBox50.Location = new Point(8, 229);
			this.GroupBox50.Name = "GroupBox50";
			this.GroupBox50.Size = new Size(330, 56);
			this.GroupBox50.TabIndex = 8;
			this.GroupBox50.Text = "Série de tôles";
			//
			//Panel12
			//
			this.Panel12.Controls.Add(this.GroupBox24);
			this.Panel12.Controls.Add(this.GroupBox25);
			this.Panel12.Controls.Add(this.Button111);
			this.Panel12.Controls.Add(this.Button112);
			this.Panel12.Controls.Add(this.ListView1);
			this.Panel12.BorderStyle = BorderStyle.FixedSingle;
			this.Panel12.Location = new Point(104, 64);
			this.Panel12.Name = "Panel12";
			this.Panel12.Size = new Size(476, 295);
			this.Panel12.TabIndex = 51;
			this.Panel12.Visible = false;
			//
			//GroupBox24
			//
			this.GroupBox24.Controls.Add(this.Button105);
			this.GroupBox24.Location = new Point(8, 8);
			this.GroupBox24.Name = "GroupBox24";
			this.GroupBox24.Size = new Size(88, 51);
			this.GroupBox24.TabIndex = 0;
			this.GroupBox24.Text = "Fin";
			//
			//NumericUpDown24
			//
			this.NumericUpDown24.Location = new Point(8, 170);
			this.NumericUpDown24.Maximum = 1000000000;
			this.NumericUpDown24.Minimum = -1000000000;
			this.NumericUpDown24.Name = "NumericUpDown24";
			this.NumericUpDown24.Size = new Size(80, 20);
			this.NumericUpDown24.TabIndex = 15;
			//
			//Button105
			//
			this.Button105.Location = new Point(8, 20);
			this.Button105.Name = "Button105";
			this.Button105.Size = new Size(72, 23);
			this.Button105.TabIndex = 0;
			this.Button105.Text = "Liste";
			this.Button105.Click += this.Button105_Click;
			//
			//GroupBox25
			//
			this.GroupBox25.Controls.Add(this.RadioButton15);
			this.GroupBox25.Controls.Add(this.RadioButton16);
			this.GroupBox25.Controls.Add(this.Button110);
			this.GroupBox25.Controls.Add(this.NumericUpDown24);
			this.GroupBox25.Controls.Add(this.Label33);
			this.GroupBox25.Location = new Point(220, 8);
			this.GroupBox25.Name = "GroupBox25";
			this.GroupBox25.Size = new Size(248, 279);
			this.GroupBox25.TabIndex = 1;
			this.GroupBox25.Text = "Saisie des points";
			//
			//RadioButton15
			//
			this.RadioButton15.Location = new Point(8, 116);
			this.RadioButton15.Name = "RadioButton15";
			this.RadioButton15.Size = new Size(114, 20);
			this.RadioButton15.TabIndex = 0;
			this.RadioButton15.Text = "Fenêtre série";
			this.RadioButton15.CheckedChanged += this.RadioButton15_CheckedChanged;
			//
			//RadioButton16
			//
			this.RadioButton16.Location = new Point(126, 116);
			this.RadioButton16.Name = "RadioButton16";
			this.RadioButton16.Size = new Size(114, 20);
			this.RadioButton16.TabIndex = 1;
			this.RadioButton16.Checked = true;
			this.RadioButton16.Text = "1 par 1";
			this.RadioButton16.CheckedChanged += this.RadioButton16_CheckedChanged;
			//
			//Label33
			//
			this.Label33.Location = new Point(100, 172);
			this.Label33.Name = "Label33";
			this.Label33.Size = new Size(140, 16);
			this.Label33.TabIndex = 16;
			//
			//Button110
			//
			this.Button110.Location = new Point(8, 140);
			this.Button110.Name = "Button110";
			this.Button110.Size = new Size(205, 23);
			this.Button110.TabIndex = 2;
			this.Button110.Text = "SAISIR";
			this.Button110.Click += this.Button110_Click;
			//
			//ListView1
			//
			this.ListView1.Location = new Point(8, 32);
			this.ListView1.Name = "ListView1";
			this.ListView1.Size = new Size(224, 80);
			this.ListView1.View = View.Details;
			this.ListView1.Columns.Add("N°", 50);
			this.ListView1.Columns.Add("X", 55);
			this.ListView1.Columns.Add("Y", 55);
			this.ListView1.Columns.Add("Z", 55);
			this.ListView1.Visible = false;
			this.ListView1.TabIndex = 3;
			//
			//Button111
			//
			this.Button111.Location = new Point(24, 116);
			this.Button111.Name = "Button111";
			this.Button111.Size = new Size(72, 23);
			this.Button111.TabIndex = 2;
			this.Button111.Text = "Fermer";
			this.Button111.Visible = false;
			this.Button111.Click += this.Button111_Click;
			//
			//Button112
			//
			this.Button112.Location = new Point(144, 116);
			this.Button112.Name = "Button112";
			this.Button112.Size = new Size(72, 23);
			this.Button112.TabIndex = 3;
			this.Button112.Text = "Enregistrer";
			this.Button112.Visible = false;
			this.Button112.Click += this.Button112_Click;
			//
			//Button115
			//
			this.Button115.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.Button115.Location = new Point(1136, 229);
			this.Button115.Name = "Button115";
			this.Button115.Size = new Size(112, 23);
			this.Button115.TabIndex = 52;
			this.Button115.Text = "Cotation";
			this.ToolTip1.SetToolTip(this.Button115, "CREATION d'un PLAN de COTATION N° 1 pour CETTE VUE ?");
			this.Button115.Click += this.Button115_Click;
			//
			//Button116
			//
			this.Button116.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.Button116.Location = new Point(1136, 760);
			this.Button116.Name = "Button116";
			this.Button116.Size = new Size(55, 23);
			this.Button116.TabIndex = 4;
			this.Button116.Text = "Cote H";
			this.Button116.Enabled = false;
			this.Button116.Click += this.Button116_Click;
			//
			//Button117
			//
			this.Button117.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.Button117.Location = new Point(1193, 760);
			this.Button117.Name = "Button117";
			this.Button117.Size = new Size(55, 23);
			this.Button117.TabIndex = 5;
			this.Button117.Text = "Cote V";
			this.Button117.Enabled = false;
			this.Button117.Click += this.Button117_Click;
			//
			//Button118
			//
			this.Button118.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.Button118.Location = new Point(1136, 785);
			this.Button118.Name = "Button118";
			this.Button118.Size = new Size(55, 23);
			this.Button118.TabIndex = 6;
			this.Button118.Text = "Cote B";
			this.Button118.Enabled = false;
			this.Button118.Click += this.Button118_Click;
			//
			//Button119
			//
			this.Button119.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.Button119.Location = new Point(1193, 785);
			this.Button119.Name = "Button119";
			this.Button119.Size = new Size(55, 23);
			this.Button119.TabIndex = 7;
			this.Button119.Text = "Label";
			this.Button119.Enabled = false;
			this.Button119.Click += this.Button119_Click;
			//
			//Panel13
			//
			this.Panel13.Controls.Add(this.GroupBox84);
			this.Panel13.Controls.Add(this.GroupBox86);
			this.Panel13.Controls.Add(this.GroupBox85);
			this.Panel13.Controls.Add(this.Label34);
			this.Panel13.Controls.Add(this.Button120);
			this.Panel13.Controls.Add(this.Button121);
			this.Panel13.Controls.Add(this.Button122);
			this.Panel13.Controls.Add(this.Button123);
			this.Panel13.Controls.Add(this.Button124);
			this.Panel13.Controls.Add(this.Button125);
			this.Panel13.BorderStyle = BorderStyle.FixedSingle;
			this.Panel13.Location = new Point(104, 64);
			this.Panel13.Name = "Panel13";
			this.Panel13.Size = new Size(695, 302);
			this.Panel13.TabIndex = 53;
			this.Panel13.Visible = false;
			//
			//Label34
			//
			this.Label34.Location = new Point(8, 186);
			this.Label34.Name = "Label34";
			this.Label34.Size = new Size(679, 16);
			this.Label34.TabIndex = 3;
			this.Label34.Text = "CREATION d'un PLAN de COTATION N° 1";
			//
			//Button120
			//
			this.Button120.Location = new Point(8, 206);
			this.Button120.Name = "Button120";
			this.Button120.Size = new Size(137, 23);
			this.Button120.TabIndex = 4;
			this.Button120.Text = "O K";
			this.Button120.Click += this.Button120_Click;
			//
			//Button121
			//
			this.Button121.Location = new Point(149, 206);
			this.Button121.Name = "Button121";
			this.Button121.Size = new Size(123, 23);
			this.Button121.TabIndex = 5;
			this.Button121.Text = "Dissocier plan N°";
			this.Button121.Click += this.Button121_Click;
			//
			//Button122
			//
			this.Button122.Location = new Point(276, 206);
			this.Button122.Name = "Button122";
			this.Button122.Size = new Size(148, 23);
			this.Button122.TabIndex = 6;
			this.Button122.Text = "Créer plan nouveau N°";
			this.Button122.Click += this.Button122_Click;
			//
			//Button123
			//
			this.Button123.Location = new Point(8, 233);
			this.Button123.Name = "Button123";
			this.Button123.Size = new Size(123, 23);
			this.Button123.TabIndex = 7;
			this.Button123.Text = "Continuer plan N°";
			this.Button123.Click += this.Button123_Click;
			//
			//Button126
			//
			this.Button126.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.Button126.Location = new Point(1136, 810);
			this.Button126.Name = "Button126";
			this.Button126.Size = new Size(55, 23);
			this.Button126.TabIndex = 8;
			this.Button126.Text = "Texte";
			this.Button126.Enabled = false;
			this.Button126.Click += this.Button126_Click;
			//
			//Button127
			//
			this.Button127.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.Button127.Location = new Point(1136, 835);
			this.Button127.Name = "Button127";
			this.Button127.Size = new Size(112, 23);
			this.Button127.TabIndex = 9;
			this.Button127.Text = "FIN cotation";
			this.Button127.Visible = false;
			this.Button127.Click += this.Button127_Click;
			//
			//Panel15
			//
			this.Panel15.Controls.Add(this.TextBox1);
			this.Panel15.Controls.Add(this.Button128);
			this.Panel15.Controls.Add(this.Button140);
			this.Panel15.BorderStyle = BorderStyle.FixedSingle;
			this.Panel15.Location = new Point(104, 64);
			this.Panel15.Name = "Panel15";
			this.Panel15.Size = new Size(495, 39);
			this.Panel15.TabIndex = 54;
			this.Panel15.Visible = false;
			//
			//TextBox1
			//
			this.TextBox1.Location = new Point(8, 8);
			this.TextBox1.Name = "TextBox1";
			this.TextBox1.Size = new Size(100, 20);
			this.TextBox1.TabIndex = 0;
			this.TextBox1.KeyPress += this.TextBox1_KeyPress;
			//
			//Button128
			//
			this.Button128.Location = new Point(112, 8);
			this.Button128.Name = "Button128";
			this.Button128.Size = new Size(223, 23);
			this.Button128.TabIndex = 1;
			this.Button128.Text = "LIGNE de COTE : Cliquer sur POINT";
			this.Button128.Click += this.Button128_Click;
			//
			//Button140
			//
			this.Button140.Location = new Point(339, 8);
			this.Button140.Name = "Button140";
			this.Button140.Size = new Size(148, 23);
			this.Button140.TabIndex = 2;
			this.Button140.Text = "CHIFFRE ou une LETTRE";
			//
			//Panel43
			//
			this.Panel43.Controls.Add(this.Button380);
			this.Panel43.Controls.Add(this.Button379);
			this.Panel43.Controls.Add(this.Button299);
			this.Panel43.Controls.Add(this.Button297);
			this.Panel43.Controls.Add(this.Button300);
			this.Panel43.Controls.Add(this.Label327);
			this.Panel43.Controls.Add(this.Button305);
			this.Panel43.Controls.Add(this.Label228);
			this.Panel43.Controls.Add(this.TextBox18);
			this.Panel43.Controls.Add(this.Label229);
			this.Panel43.Controls.Add(this.NumericUpDown98);
			this.Panel43.Controls.Add(this.Button322);
			this.Panel43.Controls.Add(this.Button326);
			this.Panel43.Controls.Add(this.Button328);
			this.Panel43.Controls.Add(this.Button468);
			this.Panel43.Controls.Add(this.Button329);
			this.Panel43.Controls.Add(this.Button330);
			this.Panel43.Controls.Add(this.Button331);
			this.Panel43.Controls.Add(this.Button332);
			this.Panel43.Controls.Add(this.Button351);
			this.Panel43.Controls.Add(this.Button406);
			this.Panel43.Controls.Add(this.GroupBox108);
			this.Panel43.Controls.Add(this.RadioButton128);
			this.Panel43.Controls.Add(this.NumericUpDown93);
			this.Panel43.Controls.Add(this.GroupBox94);
			this.Panel43.Controls.Add(this.GroupBox95);
			this.Panel43.Controls.Add(this.Button367);
			this.Panel43.Controls.Add(this.Button368);
			this.Panel43.Controls.Add(this.Button369);
			this.Panel43.Controls.Add(this.Button480);
			this.Panel43.Controls.Add(this.CheckBox52);
			this.Panel43.Controls.Add(this.GroupBox106);
			this.Panel43.Controls.Add(this.CheckBox58);
			this.Panel43.Controls.Add(this.Button321);
			this.Panel43.Controls.Add(this.Button323);
			this.Panel43.BorderStyle = BorderStyle.FixedSingle;
			this.Panel43.Location = new Point(104, 64);
			this.Panel43.Name = "Panel43";
			this.Panel43.Size = new Size(900, 378);
			this.Panel43.TabIndex = 55;
			this.Panel43.Visible = false;
			//
			//GroupBox20
			//
			this.GroupBox20.Controls.Add(this.RadioButton28);
			this.GroupBox20.Controls.Add(this.RadioButton27);
			this.GroupBox20.Controls.Add(this.RadioButton26);
			this.GroupBox20.Location = new Point(232, 35);
			this.GroupBox20.Name = "GroupBox20";
			this.GroupBox20.Size = new Size(200, 40);
			this.GroupBox20.TabIndex = 8;
			this.GroupBox20.Text = "Rotation";
			//
			//GroupBox21
			//
			this.GroupBox21.Controls.Add(this.RadioButton30);
			this.GroupBox21.Controls.Add(this.RadioButton29);
			this.GroupBox21.Location = new Point(344, 180);
			this.GroupBox21.Name = "GroupBox21";
			this.GroupBox21.Size = new Size(250, 40);
			this.GroupBox21.TabIndex = 22;
			this.GroupBox21.Text = "Redessin";
			//
			//Panel16
			//
			this.Panel16.Controls.Add(this.Button130);
			this.Panel16.Controls.Add(this.Button131);
			this.Panel16.Controls.Add(this.Button133);
			this.Panel16.Controls.Add(this.Button134);
			this.Panel16.Controls.Add(this.Button135);
			this.Panel16.Controls.Add(this.GroupBox20);
			this.Panel16.Controls.Add(this.NumericUpDown27);
			this.Panel16.Controls.Add(this.NumericUpDown28);
			this.Panel16.Controls.Add(this.NumericUpDown29);
			this.Panel16.Controls.Add(this.CheckBox14);
			this.Panel16.Controls.Add(this.CheckBox15);
			this.Panel16.Controls.Add(this.CheckBox12);
			this.Panel16.Controls.Add(this.CheckBox13);
			this.Panel16.Controls.Add(this.CheckBox6);
			this.Panel16.Controls.Add(this.CheckBox11);
			this.Panel16.Controls.Add(this.NumericUpDown30);
			this.Panel16.Controls.Add(this.GroupBox21);
			this.Panel16.Controls.Add(this.Label49);
			this.Panel16.Controls.Add(this.GroupBox30);
			this.Panel16.Controls.Add(this.GroupBox31);
			this.Panel16.Controls.Add(this.GroupBox32);
			this.Panel16.Controls.Add(this.GroupBox33);
			this.Panel16.Controls.Add(this.GroupBox34);
			this.Panel16.Controls.Add(this.GroupBox35);
			this.Panel16.BorderStyle = BorderStyle.FixedSingle;
			this.Panel16.Location = new Point(104, 64);
			this.Panel16.Name = "Panel16";
			this.Panel16.Size = new Size(701, 345);
			this.Panel16.TabIndex = 56;
			this.Panel16.Visible = false;
			//
			//Button130
			//
			this.Button130.Location = new Point(8, 8);
			this.Button130.Name = "Button130";
			this.Button130.Size = new Size(64, 23);
			this.Button130.TabIndex = 0;
			this.Button130.Text = "NOUVEAU";
			//
			//Button131
			//
			this.Button131.Location = new Point(76, 8);
			this.Button131.Name = "Button131";
			this.Button131.Size = new Size(64, 23);
			this.Button131.TabIndex = 1;
			this.Button131.Text = "ABANDON";
			//
			//Button132
			//
			this.Button132.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.Button132.Location = new Point(1136, 205);
			this.Button132.Name = "Button132";
			this.Button132.Size = new Size(112, 23);
			this.Button132.TabIndex = 57;
			this.Button132.Text = "OBJETS 3D";
			//
			//PictureBox16
			//
			this.PictureBox16.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox16.Location = new Point(144, 8);
			this.PictureBox16.Name = "PictureBox16";
			this.PictureBox16.Size = new Size(48, 48);
			this.PictureBox16.TabIndex = 2;
			this.PictureBox16.Visible = false;
			//
			//Panel17
			//
			this.Panel17.Controls.Add(this.TextBox2);
			this.Panel17.Controls.Add(this.Label40);
			this.Panel17.Controls.Add(this.ListBox1);
			this.Panel17.Controls.Add(this.GroupBox29);
			this.Panel17.BorderStyle = BorderStyle.FixedSingle;
			this.Panel17.Location = new Point(104, 64);
			this.Panel17.Name = "Panel17";
			this.Panel17.Size = new Size(226, 300);
			this.Panel17.TabIndex = 58;
			this.Panel17.Visible = false;
			//
			//Panel18
			//
			this.Panel18.BorderStyle = BorderStyle.FixedSingle;
			this.Panel18.Location = new Point(104, 64);
			this.Panel18.Name = "Panel18";
			this.Panel18.Size = new Size(68, 16);
			this.Panel18.TabIndex = 59;
			this.Panel18.Visible = false;
			//
			//Button133
			//
			this.Button133.Location = new Point(196, 8);
			this.Button133.Name = "Button133";
			this.Button133.Size = new Size(142, 23);
			this.Button133.TabIndex = 3;
			this.Button133.Text = "Bon pour enregistrer";
			//
			//Button134
			//
			this.Button134.Location = new Point(342, 8);
			this.Button134.Name = "Button134";
			this.Button134.Size = new Size(104, 23);
			this.Button134.TabIndex = 4;
			this.Button134.Text = "MODIFIER";
			//
			//Button135
			//
			this.Button135.Location = new Point(450, 8);
			this.Button135.Name = "Button135";
			this.Button135.Size = new Size(66, 23);
			this.Button135.TabIndex = 5;
			this.Button135.Text = "SUPPRIME";
			//
			//RichTextBox2
			//
			this.RichTextBox2.Location = new Point(104, 64);
			this.RichTextBox2.Name = "RichTextBox2";
			this.RichTextBox2.TabIndex = 60;
			this.RichTextBox2.Visible = false;
			//
			//RadioButton24
			//
			this.RadioButton24.Location = new Point(6, 15);
			this.RadioButton24.Name = "RadioButton24";
			this.RadioButton24.Size = new Size(80, 20);
			this.RadioButton24.TabIndex = 0;
			this.RadioButton24.Text = "Principaux";
			//
			//RadioButton25
			//
			this.RadioButton25.Location = new Point(88, 15);
			this.RadioButton25.Name = "RadioButton25";
			this.RadioButton25.Size = new Size(80, 20);
			this.RadioButton25.TabIndex = 1;
			this.RadioButton25.Text = "Tous";
			//
			//RadioButton26
			//
			this.RadioButton26.Location = new Point(130, 15);
			this.RadioButton26.Name = "RadioButton26";
			this.RadioButton26.Size = new Size(60, 20);
			this.RadioButton26.TabIndex = 2;
			this.RadioButton26.Text = "-90°";
			//
			//RadioButton27
			//
			this.RadioButton27.Location = new Point(68, 15);
			this.RadioButton27.Name = "RadioButton27";
			this.RadioButton27.Size = new Size(60, 20);
			this.RadioButton27.TabIndex = 1;
			this.RadioButton27.Text = "+90°";
			//
			//RadioButton28
			//
			this.RadioButton28.Location = new Point(6, 15);
			this.RadioButton28.Name = "RadioButton28";
			this.RadioButton28.Size = new Size(60, 20);
			this.RadioButton28.TabIndex = 0;
			this.RadioButton28.Text = "0°";
			//
			//NumericUpDown27
			//
			this.NumericUpDown27.DecimalPlaces = 2;
			this.NumericUpDown27.Location = new Point(448, 60);
			this.NumericUpDown27.Maximum = 1000000000;
			this.NumericUpDown27.Minimum = -1000000000;
			this.NumericUpDown27.Name = "NumericUpDown27";
			this.NumericUpDown27.Size = new Size(80, 20);
			this.NumericUpDown27.TabIndex = 11;
			//
			//NumericUpDown28
			//
			this.NumericUpDown28.DecimalPlaces = 2;
			this.NumericUpDown28.Location = new Point(532, 60);
			this.NumericUpDown28.Maximum = 1000000000;
			this.NumericUpDown28.Minimum = -1000000000;
			this.NumericUpDown28.Name = "NumericUpDown28";
			this.NumericUpDown28.Size = new Size(80, 20);
			this.NumericUpDown28.TabIndex = 12;
			//
			//NumericUpDown29
			//
			this.NumericUpDown29.DecimalPlaces = 2;
			this.NumericUpDown29.Location = new Point(616, 60);
			this.NumericUpDown29.Maximum = 1000000000;
			this.NumericUpDown29.Minimum = -1000000000;
			this.NumericUpDown29.Name = "NumericUpDown29";
			this.NumericUpDown29.Size = new Size(80, 20);
			this.NumericUpDown29.TabIndex = 13;
			//
			//CheckBox14
			//
			this.CheckBox14.Location = new Point(232, 84);
			this.CheckBox14.Name = "CheckBox14";
			this.CheckBox14.Size = new Size(89, 20);
			this.CheckBox14.TabIndex = 14;
			this.CheckBox14.Text = "Sans sym. Z";
			//
			//CheckBox15
			//
			this.CheckBox15.Location = new Point(325, 84);
			this.CheckBox15.Name = "CheckBox15";
			this.CheckBox15.Size = new Size(89, 20);
			this.CheckBox15.TabIndex = 15;
			this.CheckBox15.Text = "Symétrie Z";
			//
			//CheckBox12
			//
			this.CheckBox12.Location = new Point(418, 84);
			this.CheckBox12.Name = "CheckBox12";
			this.CheckBox12.Size = new Size(89, 20);
			this.CheckBox12.TabIndex = 16;
			this.CheckBox12.Text = "Sans sym. Y";
			//
			//CheckBox13
			//
			this.CheckBox13.Location = new Point(511, 84);
			this.CheckBox13.Name = "CheckBox13";
			this.CheckBox13.Size = new Size(89, 20);
			this.CheckBox13.TabIndex = 17;
			this.CheckBox13.Text = "Symétrie Y";
			//
			//CheckBox6
			//
			this.CheckBox6.Location = new Point(232, 108);
			this.CheckBox6.Name = "CheckBox6";
			this.CheckBox6.Size = new Size(89, 20);
			this.CheckBox6.TabIndex = 18;
			this.CheckBox6.Text = "Sans sym. X";
			//
			//CheckBox11
			//
			this.CheckBox11.Location = new Point(325, 108);
			this.CheckBox11.Name = "CheckBox11";
			this.CheckBox11.Size = new Size(89, 20);
			this.CheckBox11.TabIndex = 19;
			this.CheckBox11.Text = "Symétrie X";
			//
			//NumericUpDown30
			//
			this.NumericUpDown30.DecimalPlaces = 2;
			this.NumericUpDown30.Location = new Point(604, 84);
			this.NumericUpDown30.Maximum = 1000000000;
			this.NumericUpDown30.Minimum = -1000000000;
			this.NumericUpDown30.Name = "NumericUpDown30";
			this.NumericUpDown30.Size = new Size(80, 20);
			this.NumericUpDown30.TabIndex = 20;
			//
			//RadioButton29
			//
			this.RadioButton29.Location = new Point(140, 15);
			this.RadioButton29.Name = "RadioButton29";
			this.RadioButton29.Size = new Size(100, 20);
			this.RadioButton29.TabIndex = 1;
			this.RadioButton29.Text = "Non";
			//
			//RadioButton30
			//
			this.RadioButton30.Location = new Point(6, 15);
			this.RadioButton30.Name = "RadioButton30";
			this.RadioButton30.Size = new Size(130, 20);
			this.RadioButton30.TabIndex = 0;
			this.RadioButton30.Text = "À chaque valeur";
			//
			//Label49
			//
			this.Label49.Location = new Point(418, 108);
			this.Label49.Name = "Label49";
			this.Label49.Size = new Size(160, 16);
			this.Label49.TabIndex = 23;
			//
			//TextBox2
			//
			this.TextBox2.Location = new Point(4, 42);
			this.TextBox2.Name = "TextBox2";
			this.TextBox2.Size = new Size(160, 20);
			this.TextBox2.TabIndex = 0;
			//
			//ListBox1
			//
			this.ListBox1.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left;
			this.ListBox1.Location = new Point(4, 64);
			this.ListBox1.Name = "ListBox1";
			this.ListBox1.Size = new Size(216, 232);
			this.ListBox1.TabIndex = 1;
			//
			//RichTextBox1
			//
			this.RichTextBox1.Location = new Point(104, 64);
			this.RichTextBox1.Name = "RichTextBox1";
			this.RichTextBox1.TabIndex = 61;
			this.RichTextBox1.Visible = false;
			//
			//Panel34
			//
			this.Panel34.Controls.Add(this.Button237);
			this.Panel34.Controls.Add(this.Button238);
			this.Panel34.Controls.Add(this.RadioButton67);
			this.Panel34.Controls.Add(this.NumericUpDown56);
			this.Panel34.Controls.Add(this.GroupBox61);
			this.Panel34.BorderStyle = BorderStyle.FixedSingle;
			this.Panel34.Location = new Point(104, 64);
			this.Panel34.Name = "Panel34";
			this.Panel34.Size = new Size(690, 136);
			this.Panel34.TabIndex = 62;
			this.Panel34.Visible = false;
			//
			//Button237
			//
			this.Button237.Location = new Point(8, 8);
			this.Button237.Name = "Button237";
			this.Button237.Size = new Size(72, 23);
			this.Button237.TabIndex = 0;
			this.Button237.Text = "Terminer";
			//
			//Button238
			//
			this.Button238.Location = new Point(84, 8);
			this.Button238.Name = "Button238";
			this.Button238.Size = new Size(72, 23);
			this.Button238.TabIndex = 1;
			this.Button238.Text = "Déplacer";
			//
			//RadioButton67
			//
			this.RadioButton67.Location = new Point(160, 8);
			this.RadioButton67.Name = "RadioButton67";
			this.RadioButton67.Checked = true;
			this.RadioButton67.Size = new Size(107, 20);
			this.RadioButton67.TabIndex = 2;
			this.RadioButton67.Text = "Plan";
			//
			//NumericUpDown56
			//
			this.NumericUpDown56.Location = new Point(339, 8);
			this.NumericUpDown56.Maximum = 1000000000;
			this.NumericUpDown56.Minimum = -1000000000;
			this.NumericUpDown56.Name = "NumericUpDown56";
			this.NumericUpDown56.Size = new Size(80, 20);
			this.NumericUpDown56.TabIndex = 3;
			//
			//GroupBox61
			//
			this.GroupBox61.Controls.Add(this.NumericUpDown57);
			this.GroupBox61.Controls.Add(this.NumericUpDown58);
			this.GroupBox61.Controls.Add(this.NumericUpDown59);
			this.Panel34.Controls.Add(this.Label135);
			this.GroupBoxTekla.Controls.Add(this.NumericUpDown60);
			this.GroupBoxTekla.Controls.Add(this.RadioButton69);
			this.GroupBoxTekla.Controls.Add(this.RadioButton70);
			this.GroupBoxTekla.Controls.Add(this.CheckBox21);
			this.Panel34.Controls.Add(this.NumericUpDown61);
			this.GroupBox61.Location = new Point(423, 8);
			this.GroupBox61.Name = "GroupBox61";
			this.GroupBox61.Size = new Size(264, 48);
			this.GroupBox61.TabIndex = 4;
			this.GroupBox61.Text = "Déplacement X Y Z";
			//
			//NumericUpDown57
			//
			this.NumericUpDown57.DecimalPlaces = 2;
			this.NumericUpDown57.Location = new Point(8, 20);
			this.NumericUpDown57.Maximum = 1000000000;
			this.NumericUpDown57.Minimum = -1000000000;
			this.NumericUpDown57.Name = "NumericUpDown57";
			this.NumericUpDown57.Size = new Size(80, 20);
			this.NumericUpDown57.TabIndex = 0;
			//
			//NumericUpDown58
			//
			this.NumericUpDown58.DecimalPlaces = 2;
			this.NumericUpDown58.Location = new Point(92, 20);
			this.NumericUpDown58.Maximum = 1000000000;
			this.NumericUpDown58.Minimum = -1000000000;
			this.NumericUpDown58.Name = "NumericUpDown58";
			this.NumericUpDown58.Size = new Size(80, 20);
			this.NumericUpDown58.TabIndex = 1;
			//
			//NumericUpDown59
			//
			this.NumericUpDown59.DecimalPlaces = 2;
			this.NumericUpDown59.Location = new Point(176, 20);
			this.NumericUpDown59.Maximum = 1000000000;
			this.NumericUpDown59.Minimum = -1000000000;
			this.NumericUpDown59.Name = "NumericUpDown59";
			this.NumericUpDown59.Size = new Size(80, 20);
			this.NumericUpDown59.TabIndex = 2;
			//
			//Label135
			//
			this.Label135.Location = new Point(8, 116);
			this.Label135.Name = "Label135";
			this.Label135.Size = new Size(674, 16);
			this.Label135.TabIndex = 3;
			//
			//NumericUpDown60
			//
			this.NumericUpDown60.Location = new Point(460, 20);
			this.NumericUpDown60.Maximum = 1000000000;
			this.NumericUpDown60.Minimum = -1000000000;
			this.NumericUpDown60.Name = "NumericUpDown60";
			this.NumericUpDown60.Size = new Size(80, 20);
			this.NumericUpDown60.TabIndex = 4;
			//
			//RadioButton69
			//
			this.RadioButton69.Location = new Point(84, 20);
			this.RadioButton69.Name = "RadioButton69";
			this.RadioButton69.Size = new Size(90, 20);
			this.RadioButton69.TabIndex = 5;
			this.RadioButton69.Text = "Complet";
			//
			//RadioButton70
			//
			this.RadioButton70.Location = new Point(178, 20);
			this.RadioButton70.Name = "RadioButton70";
			this.RadioButton70.Size = new Size(90, 20);
			this.RadioButton70.TabIndex = 6;
			this.RadioButton70.Text = "Simplifié";
			//
			//CheckBox21
			//
			this.CheckBox21.Location = new Point(272, 20);
			this.CheckBox21.Name = "CheckBox21";
			this.CheckBox21.Size = new Size(110, 20);
			this.CheckBox21.TabIndex = 7;
			this.CheckBox21.Text = "Sans cornières";
			//
			//NumericUpDown61
			//
			this.NumericUpDown61.DecimalPlaces = 2;
			this.NumericUpDown61.Location = new Point(339, 36);
			this.NumericUpDown61.Maximum = 1000000000;
			this.NumericUpDown61.Minimum = -1000000000;
			this.NumericUpDown61.Name = "NumericUpDown61";
			this.NumericUpDown61.Size = new Size(80, 20);
			this.NumericUpDown61.TabIndex = 8;
			this.NumericUpDown61.Value = 1;
			this.GroupBoxTekla.Location = new Point(8, 64);
			this.GroupBoxTekla.Name = "GroupBoxTekla";
			this.GroupBoxTekla.Size = new Size(674, 48);
			this.GroupBoxTekla.Text = "Import TEKLA 3D";
			this.Panel34.Controls.Add(this.GroupBoxTekla);
			this.LabelTeklaMini.Location = new Point(386, 22);
			this.LabelTeklaMini.Name = "LabelTeklaMini";
			this.LabelTeklaMini.Size = new Size(72, 16);
			this.LabelTeklaMini.Text = "Maille mini";
			this.GroupBoxTekla.Controls.Add(this.LabelTeklaMini);
			this.LabelDxfMini.Location = new Point(271, 10);
			this.LabelDxfMini.Name = "LabelDxfMini";
			this.LabelDxfMini.Size = new Size(66, 16);
			this.LabelDxfMini.Text = "Long. mini";
			this.Panel34.Controls.Add(this.LabelDxfMini);
			//
			//NumericUpDown83
			//
			this.NumericUpDown83.DecimalPlaces = 2;
			this.NumericUpDown83.Location = new Point(8, 20);
			this.NumericUpDown83.Maximum = 1000000000;
			this.NumericUpDown83.Minimum = -1000000000;
			this.NumericUpDown83.Name = "NumericUpDown83";
			this.NumericUpDown83.Size = new Size(80, 20);
			this.NumericUpDown83.TabIndex = 0;
			//
			//Label195
			//
			this.Label195.Location = new Point(314, 87);
			this.Label195.Name = "Label195";
			this.Label195.Size = new Size(54, 16);
			this.Label195.TabIndex = 17;
			this.Label195.Text = "";
			//
			//Label196
			//
			this.Label196.Location = new Point(372, 87);
			this.Label196.Name = "Label196";
			this.Label196.Size = new Size(54, 16);
			this.Label196.TabIndex = 18;
			this.Label196.Text = "E kg/cm²";
			//
			//Label197
			//
			this.Label197.Location = new Point(430, 87);
			this.Label197.Name = "Label197";
			this.Label197.Size = new Size(54, 16);
			this.Label197.TabIndex = 19;
			this.Label197.Text = "";
			//
			//Label198
			//
			this.Label198.Location = new Point(488, 87);
			this.Label198.Name = "Label198";
			this.Label198.Size = new Size(54, 16);
			this.Label198.TabIndex = 20;
			this.Label198.Text = "Lim. él.";
			//
			//Label199
			//
			this.Label199.Location = new Point(546, 87);
			this.Label199.Name = "Label199";
			this.Label199.Size = new Size(54, 16);
			this.Label199.TabIndex = 21;
			this.Label199.Text = "";
			//
			//Label200
			//
			this.Label200.Location = new Point(604, 87);
			this.Label200.Name = "Label200";
			this.Label200.Size = new Size(54, 16);
			this.Label200.TabIndex = 22;
			this.Label200.Text = "";
			//
			//NumericUpDown84
			//
			this.NumericUpDown84.DecimalPlaces = 2;
			this.NumericUpDown84.Location = new Point(92, 20);
			this.NumericUpDown84.Maximum = 1000000000;
			this.NumericUpDown84.Minimum = -1000000000;
			this.NumericUpDown84.Name = "NumericUpDown84";
			this.NumericUpDown84.Size = new Size(80, 20);
			this.NumericUpDown84.TabIndex = 1;
			//
			//Label201
			//
			this.Label201.Location = new Point(633, 111);
			this.Label201.Name = "Label201";
			this.Label201.Size = new Size(54, 16);
			this.Label201.TabIndex = 23;
			this.Label201.Text = "";
			//
			//NumericUpDown85
			//
			this.NumericUpDown85.DecimalPlaces = 2;
			this.NumericUpDown85.Location = new Point(176, 20);
			this.NumericUpDown85.Maximum = 1000000000;
			this.NumericUpDown85.Minimum = -1000000000;
			this.NumericUpDown85.Name = "NumericUpDown85";
			this.NumericUpDown85.Size = new Size(80, 20);
			this.NumericUpDown85.TabIndex = 2;
			//
			//Label202
			//
			this.Label202.Location = new Point(633, 131);
			this.Label202.Name = "Label202";
			this.Label202.Size = new Size(54, 16);
			this.Label202.TabIndex = 24;
			this.Label202.Text = "";
			//
			//Label203
			//
			this.Label203.Location = new Point(633, 151);
			this.Label203.Name = "Label203";
			this.Label203.Size = new Size(54, 16);
			this.Label203.TabIndex = 25;
			this.Label203.Text = "";
			//
			//NumericUpDown86
			//
			this.NumericUpDown86.DecimalPlaces = 2;
			this.NumericUpDown86.Location = new Point(260, 20);
			this.NumericUpDown86.Maximum = 1000000000;
			this.NumericUpDown86.Minimum = -1000000000;
			this.NumericUpDown86.Name = "NumericUpDown86";
			this.NumericUpDown86.Size = new Size(80, 20);
			this.NumericUpDown86.TabIndex = 3;
			//
			//NumericUpDown87
			//
			this.NumericUpDown87.DecimalPlaces = 2;
			this.NumericUpDown87.Location = new Point(344, 20);
			this.NumericUpDown87.Maximum = 1000000000;
			this.NumericUpDown87.Minimum = -1000000000;
			this.NumericUpDown87.Name = "NumericUpDown87";
			this.NumericUpDown87.Size = new Size(80, 20);
			this.NumericUpDown87.TabIndex = 4;
			//
			//Label204
			//
			this.Label204.Location = new Point(8, 171);
			this.Label204.Name = "Label204";
			this.Label204.Size = new Size(54, 16);
			this.Label204.TabIndex = 26;
			this.Label204.Text = "";
			//
			//NumericUpDown88
			//
			this.NumericUpDown88.DecimalPlaces = 2;
			this.NumericUpDown88.Location = new Point(428, 20);
			this.NumericUpDown88.Maximum = 1000000000;
			this.NumericUpDown88.Minimum = -1000000000;
			this.NumericUpDown88.Name = "NumericUpDown88";
			this.NumericUpDown88.Size = new Size(80, 20);
			this.NumericUpDown88.TabIndex = 5;
			//
			//Label205
			//
			this.Label205.Location = new Point(66, 171);
			this.Label205.Name = "Label205";
			this.Label205.Size = new Size(54, 16);
			this.Label205.TabIndex = 27;
			this.Label205.Text = "";
			//
			//Label206
			//
			this.Label206.Location = new Point(124, 171);
			this.Label206.Name = "Label206";
			this.Label206.Size = new Size(54, 16);
			this.Label206.TabIndex = 28;
			this.Label206.Text = "";
			//
			//NumericUpDown89
			//
			this.NumericUpDown89.DecimalPlaces = 2;
			this.NumericUpDown89.Location = new Point(512, 20);
			this.NumericUpDown89.Maximum = 1000000000;
			this.NumericUpDown89.Minimum = -1000000000;
			this.NumericUpDown89.Name = "NumericUpDown89";
			this.NumericUpDown89.Size = new Size(80, 20);
			this.NumericUpDown89.TabIndex = 6;
			//
			//NumericUpDown90
			//
			this.NumericUpDown90.DecimalPlaces = 2;
			this.NumericUpDown90.Location = new Point(596, 20);
			this.NumericUpDown90.Maximum = 1000000000;
			this.NumericUpDown90.Minimum = -1000000000;
			this.NumericUpDown90.Name = "NumericUpDown90";
			this.NumericUpDown90.Size = new Size(80, 20);
			this.NumericUpDown90.TabIndex = 7;
			//
			//Label207
			//
			this.Label207.Location = new Point(182, 171);
			this.Label207.Name = "Label207";
			this.Label207.Size = new Size(54, 16);
			this.Label207.TabIndex = 29;
			this.Label207.Text = "";
			//
			//NumericUpDown91
			//
			this.NumericUpDown91.DecimalPlaces = 2;
			this.NumericUpDown91.Location = new Point(8, 44);
			this.NumericUpDown91.Maximum = 1000000000;
			this.NumericUpDown91.Minimum = -1000000000;
			this.NumericUpDown91.Name = "NumericUpDown91";
			this.NumericUpDown91.Size = new Size(80, 20);
			this.NumericUpDown91.TabIndex = 8;
			//
			//Label208
			//
			this.Label208.Location = new Point(8, 20);
			this.Label208.Name = "Label208";
			this.Label208.Size = new Size(54, 16);
			this.Label208.TabIndex = 0;
			this.Label208.Text = "Hauteur";
			//
			//PictureBox87
			//
			this.PictureBox87.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox87.Location = new Point(240, 171);
			this.PictureBox87.Name = "PictureBox87";
			this.PictureBox87.Size = new Size(48, 48);
			this.PictureBox87.TabIndex = 30;
			//
			//GroupBox92
			//
			this.GroupBox92.Controls.Add(this.Label208);
			this.GroupBox92.Controls.Add(this.RadioButton106);
			this.GroupBox92.Controls.Add(this.RadioButton107);
			this.GroupBox92.Location = new Point(292, 171);
			this.GroupBox92.Name = "GroupBox92";
			this.GroupBox92.Size = new Size(306, 48);
			this.GroupBox92.TabIndex = 31;
			this.GroupBox92.Text = "Hauteur du composé";
			//
			//RadioButton106
			//
			this.RadioButton106.Location = new Point(66, 20);
			this.RadioButton106.Name = "RadioButton106";
			this.RadioButton106.Size = new Size(114, 20);
			this.RadioButton106.TabIndex = 1;
			this.RadioButton106.Text = "Du profil";
			//
			//RadioButton107
			//
			this.RadioButton107.Location = new Point(184, 20);
			this.RadioButton107.Name = "RadioButton107";
			this.RadioButton107.Size = new Size(114, 20);
			this.RadioButton107.TabIndex = 2;
			this.RadioButton107.Text = "Autre";
			//
			//GroupBox93
			//
			this.GroupBox93.Controls.Add(this.NumericUpDown83);
			this.GroupBox93.Controls.Add(this.NumericUpDown84);
			this.GroupBox93.Controls.Add(this.NumericUpDown85);
			this.GroupBox93.Controls.Add(this.NumericUpDown86);
			this.GroupBox93.Controls.Add(this.NumericUpDown87);
			this.GroupBox93.Controls.Add(this.NumericUpDown88);
			this.GroupBox93.Controls.Add(this.NumericUpDown89);
			this.GroupBox93.Controls.Add(this.NumericUpDown90);
			this.GroupBox93.Controls.Add(this.NumericUpDown91);
			this.GroupBox93.Controls.Add(this.Label209);
			this.GroupBox93.Controls.Add(this.Label210);
			this.GroupBox93.Controls.Add(this.Label211);
			this.GroupBox93.Controls.Add(this.Label212);
			this.GroupBox93.Controls.Add(this.Label213);
			this.GroupBox93.Controls.Add(this.Label214);
			this.GroupBox93.Controls.Add(this.Label215);
			this.GroupBox93.Controls.Add(this.Label216);
			this.GroupBox93.Controls.Add(this.Label217);
			this.GroupBox93.Controls.Add(this.Label218);
			this.GroupBox93.Controls.Add(this.Label219);
			this.GroupBox93.Controls.Add(this.Label220);
			this.GroupBox93.Controls.Add(this.Label221);
			this.GroupBox93.Controls.Add(this.Label222);
			this.GroupBox93.Controls.Add(this.RadioButton108);
			this.GroupBox93.Location = new Point(8, 223);
			this.GroupBox93.Name = "GroupBox93";
			this.GroupBox93.Size = new Size(684, 116);
			this.GroupBox93.TabIndex = 32;
			this.GroupBox93.Text = "Résultats";
			this.GroupBox93.Visible = false;
			//
			//Label209
			//
			this.Label209.Location = new Point(92, 44);
			this.Label209.Name = "Label209";
			this.Label209.Size = new Size(54, 16);
			this.Label209.TabIndex = 9;
			this.Label209.Text = "";
			//
			//Label210
			//
			this.Label210.Location = new Point(150, 44);
			this.Label210.Name = "Label210";
			this.Label210.Size = new Size(41, 16);
			this.Label210.TabIndex = 10;
			this.Label210.Text = "MANUEL";
			//
			//Label211
			//
			this.Label211.Location = new Point(195, 44);
			this.Label211.Name = "Label211";
			this.Label211.Size = new Size(54, 16);
			this.Label211.TabIndex = 11;
			this.Label211.Text = "";
			//
			//Label212
			//
			this.Label212.Location = new Point(253, 44);
			this.Label212.Name = "Label212";
			this.Label212.Size = new Size(160, 16);
			this.Label212.TabIndex = 12;
			//
			//Label213
			//
			this.Label213.Location = new Point(417, 44);
			this.Label213.Name = "Label213";
			this.Label213.Size = new Size(160, 16);
			this.Label213.TabIndex = 13;
			//
			//Label214
			//
			this.Label214.Location = new Point(581, 44);
			this.Label214.Name = "Label214";
			this.Label214.Size = new Size(54, 16);
			this.Label214.TabIndex = 14;
			this.Label214.Text = "";
			//
			//Label215
			//
			this.Label215.Location = new Point(8, 68);
			this.Label215.Name = "Label215";
			this.Label215.Size = new Size(160, 16);
			this.Label215.TabIndex = 15;
			//
			//Label216
			//
			this.Label216.Location = new Point(172, 68);
			this.Label216.Name = "Label216";
			this.Label216.Size = new Size(54, 16);
			this.Label216.TabIndex = 16;
			this.Label216.Text = "";
			//
			//Label217
			//
			this.Label217.Location = new Point(230, 68);
			this.Label217.Name = "Label217";
			this.Label217.Size = new Size(160, 16);
			this.Label217.TabIndex = 17;
			//
			//Label218
			//
			this.Label218.Location = new Point(394, 68);
			this.Label218.Name = "Label218";
			this.Label218.Size = new Size(54, 16);
			this.Label218.TabIndex = 18;
			this.Label218.Text = "";
			//
			//Label219
			//
			this.Label219.Location = new Point(452, 68);
			this.Label219.Name = "Label219";
			this.Label219.Size = new Size(160, 16);
			this.Label219.TabIndex = 19;
			//
			//Label220
			//
			this.Label220.Location = new Point(616, 68);
			this.Label220.Name = "Label220";
			this.Label220.Size = new Size(54, 16);
			this.Label220.TabIndex = 20;
			this.Label220.Text = "";
			//
			//Label221
			//
			this.Label221.Location = new Point(8, 88);
			this.Label221.Name = "Label221";
			this.Label221.Size = new Size(160, 16);
			this.Label221.TabIndex = 21;
			//
			//Label222
			//
			this.Label222.Location = new Point(172, 88);
			this.Label222.Name = "Label222";
			this.Label222.Size = new Size(54, 16);
			this.Label222.TabIndex = 22;
			this.Label222.Text = "";
			//
			//RadioButton108
			//
			this.RadioButton108.Location = new Point(230, 88);
			this.RadioButton108.Name = "RadioButton108";
			this.RadioButton108.Size = new Size(114, 20);
			this.RadioButton108.TabIndex = 23;
			this.RadioButton108.Text = "Doublé";
			//
			//Panel42
			//
			this.Panel42.Controls.Add(this.Button315);
			this.Panel42.Controls.Add(this.Label167);
			this.Panel42.Controls.Add(this.Label223);
			this.Panel42.Controls.Add(this.NumericUpDown92);
			this.Panel42.Controls.Add(this.Label224);
			this.Panel42.Controls.Add(this.Label179);
			this.Panel42.Controls.Add(this.Label182);
			this.Panel42.BorderStyle = BorderStyle.FixedSingle;
			this.Panel42.Location = new Point(104, 64);
			this.Panel42.Name = "Panel42";
			this.Panel42.Size = new Size(680, 66);
			this.Panel42.TabIndex = 63;
			this.Panel42.Visible = false;
			//
			//Label223
			//
			this.Label223.Location = new Point(104, 8);
			this.Label223.Name = "Label223";
			this.Label223.Size = new Size(54, 16);
			this.Label223.TabIndex = 2;
			this.Label223.Text = "Calcul";
			//
			//NumericUpDown92
			//
			this.NumericUpDown92.Location = new Point(162, 8);
			this.NumericUpDown92.Maximum = 1000000000;
			this.NumericUpDown92.Minimum = -1000000000;
			this.NumericUpDown92.Name = "NumericUpDown92";
			this.NumericUpDown92.Size = new Size(80, 20);
			this.NumericUpDown92.TabIndex = 3;
			//
			//Label224
			//
			this.Label224.Location = new Point(246, 8);
			this.Label224.Name = "Label224";
			this.Label224.Size = new Size(187, 16);
			this.Label224.TabIndex = 4;
			this.Label224.Text = "N° du CALCUL à ACTIVER (1 à";
			//
			//Button298
			//
			this.Button298.Location = new Point(482, 431);
			this.Button298.Name = "Button298";
			this.Button298.Size = new Size(104, 23);
			this.Button298.TabIndex = 28;
			this.Button298.Text = "Calculs ISICAL";
			//
			//Button299
			//
			this.Button299.Location = new Point(598, 62);
			this.Button299.Name = "Button299";
			this.Button299.Size = new Size(64, 23);
			this.Button299.TabIndex = 5;
			this.Button299.Text = "Retour";
			//
			//Label179
			//
			this.Label179.Location = new Point(492, 8);
			this.Label179.Name = "Label179";
			this.Label179.Size = new Size(54, 16);
			this.Label179.TabIndex = 6;
			this.Label179.Text = "";
			//
			//NumericUpDown93
			//
			this.NumericUpDown93.Location = new Point(594, 89);
			this.NumericUpDown93.Maximum = 1000000000;
			this.NumericUpDown93.Minimum = -1000000000;
			this.NumericUpDown93.Name = "NumericUpDown93";
			this.NumericUpDown93.Size = new Size(80, 20);
			this.NumericUpDown93.TabIndex = 16;
			//
			//Label182
			//
			this.Label182.Location = new Point(550, 8);
			this.Label182.Name = "Label182";
			this.Label182.Size = new Size(54, 16);
			this.Label182.TabIndex = 7;
			this.Label182.Text = "";
			//
			//Button297
			//
			this.Button297.Location = new Point(530, 62);
			this.Button297.Name = "Button297";
			this.Button297.Size = new Size(64, 23);
			this.Button297.TabIndex = 8;
			this.Button297.Text = "Profils";
			//
			//Button300
			//
			this.Button300.Location = new Point(462, 62);
			this.Button300.Name = "Button300";
			this.Button300.Size = new Size(64, 23);
			this.Button300.TabIndex = 9;
			this.Button300.Text = "CALCULS";
			//
			//GroupBox94
			//
			this.GroupBox94.Controls.Add(this.RadioButton131);
			this.GroupBox94.Controls.Add(this.RadioButton130);
			this.GroupBox94.Controls.Add(this.RadioButton125);
			this.GroupBox94.Controls.Add(this.RadioButton109);
			this.GroupBox94.Controls.Add(this.RadioButton110);
			this.GroupBox94.Controls.Add(this.Button301);
			this.GroupBox94.Controls.Add(this.RadioButton111);
			this.GroupBox94.Location = new Point(8, 164);
			this.GroupBox94.Name = "GroupBox94";
			this.GroupBox94.Size = new Size(324, 102);
			this.GroupBox94.TabIndex = 17;
			this.GroupBox94.Text = "Résultats";
			//
			//RadioButton109
			//
			this.RadioButton109.Location = new Point(8, 20);
			this.RadioButton109.Name = "RadioButton109";
			this.RadioButton109.Size = new Size(114, 20);
			this.RadioButton109.TabIndex = 0;
			this.RadioButton109.Text = "Contraintes";
			//
			//RadioButton110
			//
			this.RadioButton110.Location = new Point(126, 20);
			this.RadioButton110.Name = "RadioButton110";
			this.RadioButton110.Size = new Size(114, 20);
			this.RadioButton110.TabIndex = 1;
			this.RadioButton110.Text = "Déplacements";
			//
			//Button301
			//
			this.Button301.Location = new Point(244, 20);
			this.Button301.Name = "Button301";
			this.Button301.Size = new Size(72, 23);
			this.Button301.TabIndex = 2;
			this.Button301.Text = "Imprimer";
			//
			//RadioButton111
			//
			this.RadioButton111.Location = new Point(8, 47);
			this.RadioButton111.Name = "RadioButton111";
			this.RadioButton111.Size = new Size(114, 20);
			this.RadioButton111.TabIndex = 3;
			this.RadioButton111.Text = "Géométrie";
			//
			//GroupBox95
			//
			this.GroupBox95.Controls.Add(this.Button303);
			this.GroupBox95.Controls.Add(this.Button304);
			this.GroupBox95.Controls.Add(this.Button302);
			this.GroupBox95.Location = new Point(336, 164);
			this.GroupBox95.Name = "GroupBox95";
			this.GroupBox95.Size = new Size(216, 51);
			this.GroupBox95.TabIndex = 18;
			this.GroupBox95.Text = "Effacer";
			//
			//Button303
			//
			this.Button303.Location = new Point(8, 20);
			this.Button303.Name = "Button303";
			this.Button303.Size = new Size(64, 23);
			this.Button303.TabIndex = 0;
			this.Button303.Text = "Charges";
			//
			//Button304
			//
			this.Button304.Location = new Point(76, 20);
			this.Button304.Name = "Button304";
			this.Button304.Size = new Size(64, 23);
			this.Button304.TabIndex = 1;
			this.Button304.Text = "Appuis";
			//
			//Button302
			//
			this.Button302.Location = new Point(144, 20);
			this.Button302.Name = "Button302";
			this.Button302.Size = new Size(64, 23);
			this.Button302.TabIndex = 2;
			this.Button302.Text = "Tout";
			//
			//Label65
			//
			this.Label65.Location = new Point(166, 14);
			this.Label65.Name = "Label65";
			this.Label65.Size = new Size(150, 16);
			this.Label65.TabIndex = 9;
			this.Label65.Text = "X arrivée tôles";
			//
			//Label66
			//
			this.Label66.Location = new Point(8, 14);
			this.Label66.Name = "Label66";
			this.Label66.Size = new Size(150, 16);
			this.Label66.TabIndex = 10;
			this.Label66.Text = "X départ tôles";
			//
			//NumericUpDown38
			//
			this.NumericUpDown38.DecimalPlaces = 2;
			this.NumericUpDown38.Location = new Point(166, 31);
			this.NumericUpDown38.Maximum = 1000000000;
			this.NumericUpDown38.Minimum = -1000000000;
			this.NumericUpDown38.Name = "NumericUpDown38";
			this.NumericUpDown38.Size = new Size(80, 20);
			this.NumericUpDown38.TabIndex = 11;
			//
			//NumericUpDown39
			//
			this.NumericUpDown39.DecimalPlaces = 2;
			this.NumericUpDown39.Location = new Point(8, 31);
			this.NumericUpDown39.Maximum = 1000000000;
			this.NumericUpDown39.Minimum = -1000000000;
			this.NumericUpDown39.Name = "NumericUpDown39";
			this.NumericUpDown39.Size = new Size(80, 20);
			this.NumericUpDown39.TabIndex = 12;
			//
			//Button166
			//
			this.Button166.Location = new Point(8, 142);
			this.Button166.Name = "Button166";
			this.Button166.Size = new Size(151, 23);
			this.Button166.TabIndex = 9;
			this.Button166.Text = "Enregistrer série";
			//
			//Button167
			//
			this.Button167.Location = new Point(92, 30);
			this.Button167.Name = "Button167";
			this.Button167.Size = new Size(64, 23);
			this.Button167.TabIndex = 13;
			this.Button167.Text = "ou Clic";
			//
			//Button168
			//
			this.Button168.Location = new Point(250, 30);
			this.Button168.Name = "Button168";
			this.Button168.Size = new Size(64, 23);
			this.Button168.TabIndex = 14;
			this.Button168.Text = "ou Clic";
			//
			//Button169
			//
			this.Button169.Location = new Point(163, 142);
			this.Button169.Name = "Button169";
			this.Button169.Size = new Size(104, 23);
			this.Button169.TabIndex = 10;
			this.Button169.Text = "Rajouter tôle";
			//
			//Button170
			//
			this.Button170.Location = new Point(271, 142);
			this.Button170.Name = "Button170";
			this.Button170.Size = new Size(104, 23);
			this.Button170.TabIndex = 11;
			this.Button170.Text = "Enlever dernière";
			//
			//Button171
			//
			this.Button171.Location = new Point(379, 142);
			this.Button171.Name = "Button171";
			this.Button171.Size = new Size(104, 23);
			this.Button171.TabIndex = 12;
			this.Button171.Text = "Annuler série";
			//
			//Button172
			//
			this.Button172.Location = new Point(487, 142);
			this.Button172.Name = "Button172";
			this.Button172.Size = new Size(104, 23);
			this.Button172.TabIndex = 13;
			this.Button172.Text = "Nouvelle série";
			//
			//GroupBox51
			//
			this.GroupBox51.Controls.Add(this.NumericUpDown36);
			this.GroupBox51.Controls.Add(this.Button173);
			this.GroupBox51.Controls.Add(this.Button174);
			this.GroupBox51.Location = new Point(8, 170);
			this.GroupBox51.Name = "GroupBox51";
			this.GroupBox51.Size = new Size(330, 56);
			this.GroupBox51.TabIndex = 14;
			this.GroupBox51.Text = "Début / fin tôle";
			//
			//NumericUpDown36
			//
			this.NumericUpDown36.DecimalPlaces = 2;
			this.NumericUpDown36.Location = new Point(8, 31);
			this.NumericUpDown36.Maximum = 1000000000;
			this.NumericUpDown36.Minimum = -1000000000;
			this.NumericUpDown36.Name = "NumericUpDown36";
			this.NumericUpDown36.Size = new Size(80, 20);
			this.NumericUpDown36.TabIndex = 0;
			//
			//Button173
			//
			this.Button173.Location = new Point(92, 30);
			this.Button173.Name = "Button173";
			this.Button173.Size = new Size(64, 23);
			this.Button173.TabIndex = 1;
			this.Button173.Text = "ou Clic";
			//
			//Button174
			//
			this.Button174.Location = new Point(250, 30);
			this.Button174.Name = "Button174";
			this.Button174.Size = new Size(64, 23);
			this.Button174.TabIndex = 2;
			this.Button174.Text = "ou Clic";
			//
			//Panel25
			//
			this.Panel25.Controls.Add(this.Button175);
			this.Panel25.Controls.Add(this.Label62);
			this.Panel25.Controls.Add(this.Label67);
			this.Panel25.Controls.Add(this.GroupBox52);
			this.Panel25.Controls.Add(this.GroupBox53);
			this.Panel25.Controls.Add(this.GroupBox54);
			this.Panel25.Controls.Add(this.Button228);
			this.Panel25.Controls.Add(this.Label122);
			this.Panel25.Controls.Add(this.PictureBox69);
			this.Panel25.Controls.Add(this.Label20);
			this.Panel25.Controls.Add(this.Label21);
			this.Panel25.Controls.Add(this.Label22);
			this.Panel25.Controls.Add(this.Label23);
			this.Panel25.Controls.Add(this.PictureBox36);
			this.Panel25.BorderStyle = BorderStyle.FixedSingle;
			this.Panel25.Location = new Point(104, 64);
			this.Panel25.Name = "Panel25";
			this.Panel25.Size = new Size(679, 255);
			this.Panel25.TabIndex = 64;
			this.Panel25.Visible = false;
			//
			//Button175
			//
			this.Button175.Location = new Point(8, 8);
			this.Button175.Name = "Button175";
			this.Button175.Size = new Size(79, 23);
			this.Button175.TabIndex = 0;
			this.Button175.Text = "Calepinage";
			//
			//Label62
			//
			this.Label62.Location = new Point(91, 8);
			this.Label62.Name = "Label62";
			this.Label62.Size = new Size(169, 16);
			this.Label62.TabIndex = 1;
			this.Label62.Text = "Plan";
			//
			//Label67
			//
			this.Label67.Location = new Point(91, 36);
			this.Label67.Name = "Label67";
			this.Label67.Size = new Size(169, 16);
			this.Label67.TabIndex = 2;
			this.Label67.Text = "Tôles + accessoires =";
			//
			//GroupBox52
			//
			this.GroupBox52.Controls.Add(this.Button176);
			this.GroupBox52.Controls.Add(this.Button177);
			this.GroupBox52.Location = new Point(264, 8);
			this.GroupBox52.Name = "GroupBox52";
			this.GroupBox52.Size = new Size(252, 51);
			this.GroupBox52.TabIndex = 3;
			this.GroupBox52.Text = "Couleurs";
			//
			//Button176
			//
			this.Button176.Location = new Point(8, 20);
			this.Button176.Name = "Button176";
			this.Button176.Size = new Size(116, 23);
			this.Button176.TabIndex = 0;
			this.Button176.Text = "Palette couleurs";
			//
			//Button177
			//
			this.Button177.Location = new Point(128, 20);
			this.Button177.Name = "Button177";
			this.Button177.Size = new Size(116, 23);
			this.Button177.TabIndex = 1;
			this.Button177.Text = "Palette couleurs";
			//
			//GroupBox53
			//
			this.GroupBox53.Location = new Point(520, 8);
			this.GroupBox53.Name = "GroupBox53";
			this.GroupBox53.Size = new Size(68, 28);
			this.GroupBox53.TabIndex = 4;
			this.GroupBox53.Text = "";
			//
			//GroupBox54
			//
			this.GroupBox54.Controls.Add(this.Button178);
			this.GroupBox54.Controls.Add(this.Button179);
			this.GroupBox54.Controls.Add(this.Button180);
			this.GroupBox54.Controls.Add(this.Button181);
			this.GroupBox54.Controls.Add(this.Button182);
			this.GroupBox54.Controls.Add(this.Button183);
			this.GroupBox54.Controls.Add(this.Button184);
			this.GroupBox54.Location = new Point(8, 63);
			this.GroupBox54.Name = "GroupBox54";
			this.GroupBox54.Size = new Size(341, 132);
			this.GroupBox54.TabIndex = 5;
			this.GroupBox54.Text = "Modifications";
			//
			//Button178
			//
			this.Button178.Location = new Point(8, 20);
			this.Button178.Name = "Button178";
			this.Button178.Size = new Size(186, 23);
			this.Button178.TabIndex = 0;
			this.Button178.Text = "POINT du CONTOUR à MODIFIER";
			//
			//Button179
			//
			this.Button179.Location = new Point(198, 20);
			this.Button179.Name = "Button179";
			this.Button179.Size = new Size(135, 23);
			this.Button179.TabIndex = 1;
			this.Button179.Text = "EFFACER OUVERTURE";
			//
			//Button180
			//
			this.Button180.Location = new Point(8, 47);
			this.Button180.Name = "Button180";
			this.Button180.Size = new Size(217, 23);
			this.Button180.TabIndex = 2;
			this.Button180.Text = "1er POINT d'une OUVERTURE ... ou";
			//
			//Button181
			//
			this.Button181.Location = new Point(229, 47);
			this.Button181.Name = "Button181";
			this.Button181.Size = new Size(106, 23);
			this.Button181.TabIndex = 3;
			this.Button181.Text = "Supprimer plan";
			//
			//Button182
			//
			this.Button182.Location = new Point(8, 74);
			this.Button182.Name = "Button182";
			this.Button182.Size = new Size(116, 23);
			this.Button182.TabIndex = 4;
			this.Button182.Text = "TOLE à SUPPRIMER";
			//
			//Button183
			//
			this.Button183.Location = new Point(128, 74);
			this.Button183.Name = "Button183";
			this.Button183.Size = new Size(167, 23);
			this.Button183.TabIndex = 5;
			this.Button183.Text = "TOLE à MODIFIER le DEBUT";
			//
			//Button184
			//
			this.Button184.Location = new Point(8, 101);
			this.Button184.Name = "Button184";
			this.Button184.Size = new Size(154, 23);
			this.Button184.TabIndex = 6;
			this.Button184.Text = "TOLE à MODIFIER la FIN";
			//
			//Panel26
			//
			this.Panel26.Controls.Add(this.GroupBox55);
			this.Panel26.BorderStyle = BorderStyle.FixedSingle;
			this.Panel26.Location = new Point(104, 64);
			this.Panel26.Name = "Panel26";
			this.Panel26.Size = new Size(346, 230);
			this.Panel26.TabIndex = 65;
			this.Panel26.Visible = false;
			//
			//GroupBox55
			//
			this.GroupBox55.Controls.Add(this.NumericUpDown40);
			this.GroupBox55.Controls.Add(this.Button185);
			this.GroupBox55.Controls.Add(this.Button186);
			this.GroupBox55.Controls.Add(this.Button187);
			this.GroupBox55.Controls.Add(this.Button188);
			this.GroupBox55.Controls.Add(this.NumericUpDown41);
			this.GroupBox55.Controls.Add(this.Button189);
			this.GroupBox55.Controls.Add(this.Button190);
			this.GroupBox55.Controls.Add(this.Button191);
			this.GroupBox55.Location = new Point(8, 8);
			this.GroupBox55.Name = "GroupBox55";
			this.GroupBox55.Size = new Size(330, 186);
			this.GroupBox55.TabIndex = 0;
			this.GroupBox55.Text = "Crénelage";
			//
			//NumericUpDown40
			//
			this.NumericUpDown40.Location = new Point(8, 20);
			this.NumericUpDown40.Maximum = 1000000000;
			this.NumericUpDown40.Minimum = -1000000000;
			this.NumericUpDown40.Name = "NumericUpDown40";
			this.NumericUpDown40.Size = new Size(80, 20);
			this.NumericUpDown40.TabIndex = 0;
			//
			//Button185
			//
			this.Button185.Location = new Point(92, 20);
			this.Button185.Name = "Button185";
			this.Button185.Size = new Size(230, 23);
			this.Button185.TabIndex = 1;
			this.Button185.Text = "LIGNE de CRENELAGE en HAUT";
			//
			//Button186
			//
			this.Button186.Location = new Point(8, 47);
			this.Button186.Name = "Button186";
			this.Button186.Size = new Size(230, 23);
			this.Button186.TabIndex = 2;
			this.Button186.Text = "LIGNE de CRENELAGE en BAS";
			//
			//Button187
			//
			this.Button187.Location = new Point(8, 74);
			this.Button187.Name = "Button187";
			this.Button187.Size = new Size(230, 23);
			this.Button187.TabIndex = 3;
			this.Button187.Text = "LIGNE de CRENELAGE au DEBUT";
			//
			//Button188
			//
			this.Button188.Location = new Point(8, 101);
			this.Button188.Name = "Button188";
			this.Button188.Size = new Size(230, 23);
			this.Button188.TabIndex = 4;
			this.Button188.Text = "LIGNE de CRENELAGE à la FIN";
			//
			//NumericUpDown41
			//
			this.NumericUpDown41.DecimalPlaces = 2;
			this.NumericUpDown41.Location = new Point(242, 101);
			this.NumericUpDown41.Maximum = 1000000000;
			this.NumericUpDown41.Minimum = -1000000000;
			this.NumericUpDown41.Name = "NumericUpDown41";
			this.NumericUpDown41.Size = new Size(80, 20);
			this.NumericUpDown41.TabIndex = 5;
			//
			//Button189
			//
			this.Button189.Location = new Point(8, 128);
			this.Button189.Name = "Button189";
			this.Button189.Size = new Size(230, 23);
			this.Button189.TabIndex = 6;
			this.Button189.Text = "OUVERTURE à TRAVERSER";
			//
			//Button190
			//
			this.Button190.Location = new Point(8, 155);
			this.Button190.Name = "Button190";
			this.Button190.Size = new Size(223, 23);
			this.Button190.TabIndex = 7;
			this.Button190.Text = "1ère TOLE à RECONSTITUER avec une";
			//
			//Button191
			//
			this.Button191.Location = new Point(235, 155);
			this.Button191.Name = "Button191";
			this.Button191.Size = new Size(72, 23);
			this.Button191.TabIndex = 8;
			this.Button191.Text = "Réaligner";
			//
			//Panel27
			//
			this.Panel27.Controls.Add(this.GroupBox56);
			this.Panel27.Controls.Add(this.NumericUpDown42);
			this.Panel27.Controls.Add(this.GroupBox57);
			this.Panel27.BorderStyle = BorderStyle.FixedSingle;
			this.Panel27.Location = new Point(104, 64);
			this.Panel27.Name = "Panel27";
			this.Panel27.Size = new Size(416, 257);
			this.Panel27.TabIndex = 66;
			this.Panel27.Visible = false;
			//
			//GroupBox56
			//
			this.GroupBox56.Controls.Add(this.Button192);
			this.GroupBox56.Controls.Add(this.Button193);
			this.GroupBox56.Location = new Point(8, 8);
			this.GroupBox56.Name = "GroupBox56";
			this.GroupBox56.Size = new Size(316, 51);
			this.GroupBox56.TabIndex = 0;
			this.GroupBox56.Text = "Déplace tôles en X";
			//
			//NumericUpDown42
			//
			this.NumericUpDown42.Location = new Point(328, 8);
			this.NumericUpDown42.Maximum = 1000000000;
			this.NumericUpDown42.Minimum = -1000000000;
			this.NumericUpDown42.Name = "NumericUpDown42";
			this.NumericUpDown42.Size = new Size(80, 20);
			this.NumericUpDown42.TabIndex = 1;
			//
			//Button192
			//
			this.Button192.Location = new Point(8, 20);
			this.Button192.Name = "Button192";
			this.Button192.Size = new Size(129, 23);
			this.Button192.TabIndex = 0;
			this.Button192.Text = "axe PANNE ou LISSE";
			//
			//Button193
			//
			this.Button193.Location = new Point(141, 20);
			this.Button193.Name = "Button193";
			this.Button193.Size = new Size(167, 23);
			this.Button193.TabIndex = 1;
			this.Button193.Text = "axe PANNE ou LISSE BASSE";
			//
			//GroupBox57
			//
			this.Panel26.Controls.Add(this.NumericUpDown43);
			this.Panel26.Controls.Add(this.Button194);
			this.GroupBox57.Controls.Add(this.Button195);
			this.GroupBox57.Controls.Add(this.Button196);
			this.GroupBox57.Controls.Add(this.Button197);
			this.GroupBox57.Controls.Add(this.Button199);
			this.GroupBox57.Controls.Add(this.Button200);
			this.GroupBox57.Controls.Add(this.Button201);
			this.GroupBox57.Location = new Point(8, 63);
			this.GroupBox57.Name = "GroupBox57";
			this.GroupBox57.Size = new Size(341, 186);
			this.GroupBox57.TabIndex = 2;
			this.GroupBox57.Text = "Tôles réelles";
			//
			//NumericUpDown43
			//
			this.NumericUpDown43.Location = new Point(8, 202);
			this.NumericUpDown43.Maximum = 1000000000;
			this.NumericUpDown43.Minimum = -1000000000;
			this.NumericUpDown43.Name = "NumericUpDown43";
			this.NumericUpDown43.Size = new Size(80, 20);
			this.NumericUpDown43.TabIndex = 0;
			//
			//Button194
			//
			this.Button194.Location = new Point(92, 200);
			this.Button194.Name = "Button194";
			this.Button194.Size = new Size(205, 23);
			this.Button194.TabIndex = 1;
			this.Button194.Text = "NOUVELLE POSITION début ou fin";
			//
			//Button195
			//
			this.Button195.Location = new Point(8, 47);
			this.Button195.Name = "Button195";
			this.Button195.Size = new Size(167, 23);
			this.Button195.TabIndex = 2;
			this.Button195.Text = "TOLE à MODIFIER le DEBUT";
			//
			//Button196
			//
			this.Button196.Location = new Point(179, 47);
			this.Button196.Name = "Button196";
			this.Button196.Size = new Size(154, 23);
			this.Button196.TabIndex = 3;
			this.Button196.Text = "TOLE à MODIFIER la FIN";
			//
			//Button197
			//
			this.Button197.Location = new Point(8, 74);
			this.Button197.Name = "Button197";
			this.Button197.Size = new Size(104, 23);
			this.Button197.TabIndex = 4;
			this.Button197.Text = "Couleurs tôles";
			//
			//Button198
			//
			this.Button198.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.Button198.Location = new Point(1136, 862);
			this.Button198.Name = "Button198";
			this.Button198.Size = new Size(112, 23);
			this.Button198.TabIndex = 5;
			this.Button198.Text = "Biblio. accessoires";
			//
			//Button199
			//
			this.Button199.Location = new Point(8, 101);
			this.Button199.Name = "Button199";
			this.Button199.Size = new Size(217, 23);
			this.Button199.TabIndex = 6;
			this.Button199.Text = "1er POINT de la LIGNE de DECOUPE";
			//
			//Button200
			//
			this.Button200.Location = new Point(8, 128);
			this.Button200.Name = "Button200";
			this.Button200.Size = new Size(217, 23);
			this.Button200.TabIndex = 7;
			this.Button200.Text = "1er POINT de la LIGNE de DECOUPE";
			//
			//Button201
			//
			this.Button201.Location = new Point(8, 155);
			this.Button201.Name = "Button201";
			this.Button201.Size = new Size(217, 23);
			this.Button201.TabIndex = 8;
			this.Button201.Text = "1er POINT de la LIGNE de DECOUPE";
			//
			//Button243
			//
			this.Button243.Location = new Point(8, 433);
			this.Button243.Name = "Button243";
			this.Button243.Size = new Size(179, 23);
			this.Button243.TabIndex = 14;
			this.Button243.Text = "DEBUT d'une NOUVELLE BARRE";
			//
			//NumericUpDown62
			//
			this.NumericUpDown62.DecimalPlaces = 2;
			this.NumericUpDown62.Location = new Point(147, 124);
			this.NumericUpDown62.Maximum = 1000000000;
			this.NumericUpDown62.Minimum = -1000000000;
			this.NumericUpDown62.Name = "NumericUpDown62";
			this.NumericUpDown62.Size = new Size(80, 20);
			this.NumericUpDown62.TabIndex = 7;
			//
			//Button156
			//
			this.Button156.Location = new Point(191, 433);
			this.Button156.Name = "Button156";
			this.Button156.Size = new Size(91, 23);
			this.Button156.TabIndex = 15;
			this.Button156.Text = "BARRE à VOIR";
			//
			//NumericUpDown63
			//
			this.NumericUpDown63.DecimalPlaces = 2;
			this.NumericUpDown63.Location = new Point(231, 124);
			this.NumericUpDown63.Maximum = 1000000000;
			this.NumericUpDown63.Minimum = -1000000000;
			this.NumericUpDown63.Name = "NumericUpDown63";
			this.NumericUpDown63.Size = new Size(80, 20);
			this.NumericUpDown63.TabIndex = 8;
			//
			//CheckBox22
			//
			this.CheckBox22.Location = new Point(286, 433);
			this.CheckBox22.Name = "CheckBox22";
			this.CheckBox22.Size = new Size(89, 20);
			this.CheckBox22.TabIndex = 16;
			this.CheckBox22.Text = "Couleur";
			//
			//NumericUpDown64
			//
			this.NumericUpDown64.DecimalPlaces = 2;
			this.NumericUpDown64.Location = new Point(379, 433);
			this.NumericUpDown64.Maximum = 1000000000;
			this.NumericUpDown64.Minimum = -1000000000;
			this.NumericUpDown64.Name = "NumericUpDown64";
			this.NumericUpDown64.Size = new Size(80, 20);
			this.NumericUpDown64.TabIndex = 17;
			//
			//GroupBox74
			//
			this.GroupBox74.Controls.Add(this.NumericUpDown65);
			this.GroupBox74.Controls.Add(this.NumericUpDown66);
			this.GroupBox74.Controls.Add(this.CheckBox41);
			this.GroupBox74.Controls.Add(this.Button263);
			this.GroupBox74.Location = new Point(8, 460);
			this.GroupBox74.Name = "GroupBox74";
			this.GroupBox74.Size = new Size(313, 78);
			this.GroupBox74.TabIndex = 18;
			this.GroupBox74.Text = "Accourcissement / Allongement";
			//
			//NumericUpDown65
			//
			this.NumericUpDown65.DecimalPlaces = 2;
			this.NumericUpDown65.Location = new Point(8, 20);
			this.NumericUpDown65.Maximum = 1000000000;
			this.NumericUpDown65.Minimum = -1000000000;
			this.NumericUpDown65.Name = "NumericUpDown65";
			this.NumericUpDown65.Size = new Size(80, 20);
			this.NumericUpDown65.TabIndex = 0;
			//
			//NumericUpDown66
			//
			this.NumericUpDown66.DecimalPlaces = 2;
			this.NumericUpDown66.Location = new Point(92, 20);
			this.NumericUpDown66.Maximum = 1000000000;
			this.NumericUpDown66.Minimum = -1000000000;
			this.NumericUpDown66.Name = "NumericUpDown66";
			this.NumericUpDown66.Size = new Size(80, 20);
			this.NumericUpDown66.TabIndex = 1;
			//
			//Button249
			//
			this.Button249.Location = new Point(330, 512);
			this.Button249.Name = "Button249";
			this.Button249.Size = new Size(129, 23);
			this.Button249.TabIndex = 2;
			this.Button249.Text = "Aides modélisation";
			this.Button249.Click += this.Button249_Click;
			//
			//CheckBox41
			//
			this.CheckBox41.Location = new Point(177, 47);
			this.CheckBox41.Name = "CheckBox41";
			this.CheckBox41.Size = new Size(130, 20);
			this.CheckBox41.TabIndex = 3;
			this.CheckBox41.Text = "Sans dévers";
			this.CheckBox41.CheckedChanged += this.CheckBox41_CheckedChanged;
			//
			//Button263
			//
			this.Button263.Location = new Point(85, 47);
			this.Button263.Name = "Button263";
			this.Button263.Size = new Size(88, 23);
			this.Button263.TabIndex = 4;
			this.Button263.Text = "Nouvelle barre";
			this.Button263.Click += this.Button263_Click;
			//
			//Button264
			//
			this.Button264.Location = new Point(465, 512);
			this.Button264.Name = "Button264";
			this.Button264.Size = new Size(72, 23);
			this.Button264.TabIndex = 5;
			this.Button264.Text = "MODIFIER";
			this.Button264.Click += this.Button264_Click;
			//
			//Button361
			//
			this.Button361.Location = new Point(589, 8);
			this.Button361.Name = "Button361";
			this.Button361.Size = new Size(85, 23);
			this.Button361.TabIndex = 4;
			this.Button361.Text = "deversement";
			//
			//Button362
			//
			this.Button362.Location = new Point(8, 130);
			this.Button362.Name = "Button362";
			this.Button362.Size = new Size(80, 23);
			this.Button362.TabIndex = 5;
			this.Button362.Text = "Flambement";
			//
			//Button363
			//
			this.Button363.Location = new Point(92, 130);
			this.Button363.Name = "Button363";
			this.Button363.Size = new Size(100, 23);
			this.Button363.TabIndex = 6;
			this.Button363.Text = "Flambement XY";
			//
			//Button364
			//
			this.Button364.Location = new Point(196, 130);
			this.Button364.Name = "Button364";
			this.Button364.Size = new Size(110, 23);
			this.Button364.TabIndex = 7;
			this.Button364.Text = "Déplacer tableau";
			//
			//Button365
			//
			this.Button365.Location = new Point(310, 130);
			this.Button365.Name = "Button365";
			this.Button365.Size = new Size(105, 23);
			this.Button365.TabIndex = 8;
			this.Button365.Text = "Effacer tableau";
			//
			//Button366
			//
			this.Button366.Location = new Point(419, 130);
			this.Button366.Name = "Button366";
			this.Button366.Size = new Size(85, 23);
			this.Button366.TabIndex = 9;
			this.Button366.Text = "Assemblages";
			//
			//CheckBox49
			//
			this.CheckBox49.Location = new Point(8, 458);
			this.CheckBox49.Name = "CheckBox49";
			this.CheckBox49.Size = new Size(107, 20);
			this.CheckBox49.TabIndex = 29;
			this.CheckBox49.Text = "Afficher profils";
			//
			//Button367
			//
			this.Button367.Location = new Point(556, 164);
			this.Button367.Name = "Button367";
			this.Button367.Size = new Size(72, 23);
			this.Button367.TabIndex = 19;
			this.Button367.Text = "Imprimer";
			//
			//Button157
			//
			this.Button157.Location = new Point(8, 120);
			this.Button157.Name = "Button157";
			this.Button157.Size = new Size(72, 23);
			this.Button157.TabIndex = 20;
			this.Button157.Text = "Imp. écran";
			//
			//Button368
			//
			this.Button368.Location = new Point(8, 270);
			this.Button368.Name = "Button368";
			this.Button368.Size = new Size(205, 23);
			this.Button368.TabIndex = 20;
			this.Button368.Text = "NOEUD : RATIO déplacement X";
			//
			//Button369
			//
			this.Button369.Location = new Point(217, 270);
			this.Button369.Name = "Button369";
			this.Button369.Size = new Size(205, 23);
			this.Button369.TabIndex = 21;
			this.Button369.Text = "NOEUD : RATIO déplacement Y";
			//
			//Button370
			//
			this.Button370.Location = new Point(119, 458);
			this.Button370.Name = "Button370";
			this.Button370.Size = new Size(91, 23);
			this.Button370.TabIndex = 30;
			this.Button370.Text = "Copier en N°";
			//
			//Button371
			//
			this.Button371.Location = new Point(588, 184);
			this.Button371.Name = "Button371";
			this.Button371.Size = new Size(85, 23);
			this.Button371.TabIndex = 19;
			this.Button371.Text = "Moment M.Kg";
			//
			//Button372
			//
			this.Button372.Location = new Point(8, 218);
			this.Button372.Name = "Button372";
			this.Button372.Size = new Size(135, 23);
			this.Button372.TabIndex = 20;
			this.Button372.Text = "Charge verticale Kg";
			//
			//Button373
			//
			this.Button373.Location = new Point(147, 218);
			this.Button373.Name = "Button373";
			this.Button373.Size = new Size(148, 23);
			this.Button373.TabIndex = 21;
			this.Button373.Text = "Charge horizontale Kg";
			//
			//Button374
			//
			this.Button374.Location = new Point(299, 218);
			this.Button374.Name = "Button374";
			this.Button374.Size = new Size(173, 23);
			this.Button374.TabIndex = 22;
			this.Button374.Text = "Charge perpendiculaire Kg";
			//
			//GroupBox105
			//
			this.GroupBox105.Controls.Add(this.NumericUpDown99);
			this.GroupBox105.Controls.Add(this.RadioButton126);
			this.GroupBox105.Controls.Add(this.RadioButton127);
			this.GroupBox105.Location = new Point(327, 114);
			this.GroupBox105.Name = "GroupBox105";
			this.GroupBox105.Size = new Size(332, 48);
			this.GroupBox105.TabIndex = 22;
			this.GroupBox105.Text = "Distance au noeud 1 (m)";
			this.GroupBox105.Visible = false;
			//
			//NumericUpDown99
			//
			this.NumericUpDown99.DecimalPlaces = 2;
			this.NumericUpDown99.Location = new Point(8, 20);
			this.NumericUpDown99.Maximum = 1000000000;
			this.NumericUpDown99.Minimum = -1000000000;
			this.NumericUpDown99.Name = "NumericUpDown99";
			this.NumericUpDown99.Size = new Size(80, 20);
			this.NumericUpDown99.TabIndex = 0;
			//
			//RadioButton126
			//
			this.RadioButton126.Location = new Point(92, 20);
			this.RadioButton126.Name = "RadioButton126";
			this.RadioButton126.Size = new Size(114, 20);
			this.RadioButton126.TabIndex = 1;
			this.RadioButton126.Text = "RadioButton126";
			this.RadioButton126.Visible = false;
			//
			//RadioButton127
			//
			this.RadioButton127.Location = new Point(210, 20);
			this.RadioButton127.Name = "RadioButton127";
			this.RadioButton127.Size = new Size(114, 20);
			this.RadioButton127.TabIndex = 2;
			this.RadioButton127.Text = "RadioButton127";
			this.RadioButton127.Visible = false;
			//
			//CheckBox52
			//
			this.CheckBox52.Location = new Point(8, 297);
			this.CheckBox52.Name = "CheckBox52";
			this.CheckBox52.Size = new Size(140, 20);
			this.CheckBox52.TabIndex = 3;
			this.CheckBox52.Text = "Tableaux d'analyses";
			//
			//GroupBox106
			//
			this.GroupBox106.Controls.Add(this.RadioButton129);
			this.GroupBox106.Controls.Add(this.Button375);
			this.GroupBox106.Location = new Point(344, 297);
			this.GroupBox106.Name = "GroupBox106";
			this.GroupBox106.Size = new Size(206, 51);
			this.GroupBox106.TabIndex = 23;
			this.GroupBox106.Text = "Impression";
			//
			//RadioButton129
			//
			this.RadioButton129.Location = new Point(8, 20);
			this.RadioButton129.Name = "RadioButton129";
			this.RadioButton129.Size = new Size(114, 20);
			this.RadioButton129.TabIndex = 0;
			this.RadioButton129.Text = "RadioButton129";
			this.RadioButton129.Visible = false;
			//
			//Button375
			//
			this.Button375.Location = new Point(126, 20);
			this.Button375.Name = "Button375";
			this.Button375.Size = new Size(72, 23);
			this.Button375.TabIndex = 1;
			this.Button375.Text = "Aperçu";
			//
			//Button313
			//
			this.Button313.Location = new Point(214, 458);
			this.Button313.Name = "Button313";
			this.Button313.Size = new Size(66, 23);
			this.Button313.TabIndex = 31;
			this.Button313.Text = "Vérifier";
			//
			//Panel52
			//
			this.Panel52.Controls.Add(this.GroupBox107);
			this.Panel52.BorderStyle = BorderStyle.FixedSingle;
			this.Panel52.Location = new Point(104, 64);
			this.Panel52.Name = "Panel52";
			this.Panel52.Size = new Size(663, 121);
			this.Panel52.TabIndex = 67;
			this.Panel52.Visible = false;
			//
			//GroupBox107
			//
			this.GroupBox107.Controls.Add(this.Button377);
			this.GroupBox107.Controls.Add(this.Button378);
			this.GroupBox107.Controls.Add(this.Label245);
			this.GroupBox107.Controls.Add(this.Label246);
			this.GroupBox107.Controls.Add(this.Button376);
			this.GroupBox107.Controls.Add(this.NumericUpDown101);
			this.GroupBox107.Controls.Add(this.Label247);
			this.GroupBox107.Controls.Add(this.Label248);
			this.GroupBox107.Controls.Add(this.NumericUpDown102);
			this.GroupBox107.Controls.Add(this.Label249);
			this.GroupBox107.Controls.Add(this.NumericUpDown103);
			this.GroupBox107.Controls.Add(this.Label250);
			this.GroupBox107.Controls.Add(this.NumericUpDown104);
			this.GroupBox107.Location = new Point(8, 8);
			this.GroupBox107.Name = "GroupBox107";
			this.GroupBox107.Size = new Size(647, 105);
			this.GroupBox107.TabIndex = 0;
			this.GroupBox107.Text = "Pont";
			//
			//Button377
			//
			this.Button377.Location = new Point(8, 20);
			this.Button377.Name = "Button377";
			this.Button377.Size = new Size(72, 23);
			this.Button377.TabIndex = 0;
			this.Button377.Text = "Pont";
			//
			//Button378
			//
			this.Button378.Location = new Point(84, 20);
			this.Button378.Name = "Button378";
			this.Button378.Size = new Size(142, 23);
			this.Button378.TabIndex = 1;
			this.Button378.Text = "Distribution charges";
			//
			//Label245
			//
			this.Label245.Location = new Point(230, 20);
			this.Label245.Name = "Label245";
			this.Label245.Size = new Size(224, 16);
			this.Label245.TabIndex = 2;
			this.Label245.Text = "Chargement automatique PONT des cas";
			//
			//Label246
			//
			this.Label246.Location = new Point(458, 20);
			this.Label246.Name = "Label246";
			this.Label246.Size = new Size(54, 16);
			this.Label246.TabIndex = 3;
			this.Label246.Text = "";
			//
			//Button376
			//
			this.Button376.Location = new Point(8, 47);
			this.Button376.Name = "Button376";
			this.Button376.Size = new Size(205, 23);
			this.Button376.TabIndex = 4;
			this.Button376.Text = "NOEUD sur EXTREMITE de CONSOLE";
			//
			//NumericUpDown101
			//
			this.NumericUpDown101.DecimalPlaces = 2;
			this.NumericUpDown101.Location = new Point(217, 47);
			this.NumericUpDown101.Maximum = 1000000000;
			this.NumericUpDown101.Minimum = -1000000000;
			this.NumericUpDown101.Name = "NumericUpDown101";
			this.NumericUpDown101.Size = new Size(80, 20);
			this.NumericUpDown101.TabIndex = 5;
			//
			//Label247
			//
			this.Label247.Location = new Point(301, 47);
			this.Label247.Name = "Label247";
			this.Label247.Size = new Size(54, 16);
			this.Label247.TabIndex = 6;
			this.Label247.Text = "V maxi";
			//
			//Label248
			//
			this.Label248.Location = new Point(359, 47);
			this.Label248.Name = "Label248";
			this.Label248.Size = new Size(54, 16);
			this.Label248.TabIndex = 7;
			this.Label248.Text = "H maxi";
			//
			//NumericUpDown102
			//
			this.NumericUpDown102.DecimalPlaces = 2;
			this.NumericUpDown102.Location = new Point(417, 47);
			this.NumericUpDown102.Maximum = 1000000000;
			this.NumericUpDown102.Minimum = -1000000000;
			this.NumericUpDown102.Name = "NumericUpDown102";
			this.NumericUpDown102.Size = new Size(80, 20);
			this.NumericUpDown102.TabIndex = 8;
			//
			//Label249
			//
			this.Label249.Location = new Point(501, 47);
			this.Label249.Name = "Label249";
			this.Label249.Size = new Size(54, 16);
			this.Label249.TabIndex = 9;
			this.Label249.Text = "H mini";
			//
			//NumericUpDown103
			//
			this.NumericUpDown103.DecimalPlaces = 2;
			this.NumericUpDown103.Location = new Point(559, 47);
			this.NumericUpDown103.Maximum = 1000000000;
			this.NumericUpDown103.Minimum = -1000000000;
			this.NumericUpDown103.Name = "NumericUpDown103";
			this.NumericUpDown103.Size = new Size(80, 20);
			this.NumericUpDown103.TabIndex = 10;
			//
			//Label250
			//
			this.Label250.Location = new Point(8, 74);
			this.Label250.Name = "Label250";
			this.Label250.Size = new Size(54, 16);
			this.Label250.TabIndex = 11;
			this.Label250.Text = "V mini";
			//
			//NumericUpDown104
			//
			this.NumericUpDown104.DecimalPlaces = 2;
			this.NumericUpDown104.Location = new Point(66, 74);
			this.NumericUpDown104.Maximum = 1000000000;
			this.NumericUpDown104.Minimum = -1000000000;
			this.NumericUpDown104.Name = "NumericUpDown104";
			this.NumericUpDown104.Size = new Size(80, 20);
			this.NumericUpDown104.TabIndex = 12;
			//
			//RadioButton130
			//
			this.RadioButton130.Location = new Point(8, 74);
			this.RadioButton130.Name = "RadioButton130";
			this.RadioButton130.Size = new Size(114, 20);
			this.RadioButton130.TabIndex = 13;
			this.RadioButton130.Text = "Moments";
			//
			//RadioButton131
			//
			this.RadioButton131.Location = new Point(126, 74);
			this.RadioButton131.Name = "RadioButton131";
			this.RadioButton131.Size = new Size(114, 20);
			this.RadioButton131.TabIndex = 14;
			this.RadioButton131.Text = "Déformée";
			//
			//Button379
			//
			this.Button379.Location = new Point(336, 220);
			this.Button379.Name = "Button379";
			this.Button379.Size = new Size(79, 23);
			this.Button379.TabIndex = 15;
			this.Button379.Text = "Moments";
			//
			//Button380
			//
			this.Button380.Location = new Point(419, 220);
			this.Button380.Name = "Button380";
			this.Button380.Size = new Size(79, 23);
			this.Button380.TabIndex = 16;
			this.Button380.Text = "Déformées";
			//
			//Panel53
			//
			this.Panel53.Controls.Add(this.Button383);
			this.Panel53.Controls.Add(this.Button384);
			this.Panel53.Controls.Add(this.Label251);
			this.Panel53.Controls.Add(this.Label252);
			this.Panel53.Controls.Add(this.Button385);
			this.Panel53.Controls.Add(this.Label253);
			this.Panel53.Controls.Add(this.Button386);
			this.Panel53.Controls.Add(this.Button387);
			this.Panel53.Controls.Add(this.Button388);
			this.Panel53.BorderStyle = BorderStyle.FixedSingle;
			this.Panel53.Location = new Point(104, 64);
			this.Panel53.Name = "Panel53";
			this.Panel53.Size = new Size(696, 86);
			this.Panel53.TabIndex = 68;
			this.Panel53.Visible = false;
			//
			//Button383
			//
			this.Button383.Location = new Point(8, 8);
			this.Button383.Name = "Button383";
			this.Button383.Size = new Size(154, 23);
			this.Button383.TabIndex = 0;
			this.Button383.Text = "Combinaison précédente";
			//
			//Button384
			//
			this.Button384.Location = new Point(166, 8);
			this.Button384.Name = "Button384";
			this.Button384.Size = new Size(104, 23);
			this.Button384.TabIndex = 1;
			this.Button384.Text = "Calculs ISICAL";
			//
			//Label251
			//
			this.Label251.Location = new Point(274, 8);
			this.Label251.Name = "Label251";
			this.Label251.Size = new Size(198, 16);
			this.Label251.TabIndex = 2;
			this.Label251.Text = "MOMENTS combinaison N°";
			//
			//Label252
			//
			this.Label252.Location = new Point(476, 8);
			this.Label252.Name = "Label252";
			this.Label252.Size = new Size(54, 16);
			this.Label252.TabIndex = 3;
			this.Label252.Text = "";
			//
			//Button385
			//
			this.Button385.Location = new Point(534, 8);
			this.Button385.Name = "Button385";
			this.Button385.Size = new Size(154, 23);
			this.Button385.TabIndex = 4;
			this.Button385.Text = "Combinaison suivante";
			//
			//Label253
			//
			this.Label253.Location = new Point(8, 62);
			this.Label253.Name = "Label253";
			this.Label253.Size = new Size(680, 16);
			this.Label253.TabIndex = 5;
			//
			//Button386
			//
			this.Button386.Location = new Point(172, 35);
			this.Button386.Name = "Button386";
			this.Button386.Size = new Size(162, 23);
			this.Button386.TabIndex = 6;
			this.Button386.Text = "ENVELOPPE des MOMENTS";
			//
			//Button387
			//
			this.Button387.Location = new Point(338, 35);
			this.Button387.Name = "Button387";
			this.Button387.Size = new Size(72, 23);
			this.Button387.TabIndex = 7;
			this.Button387.Text = "Agrandir";
			//
			//Button388
			//
			this.Button388.Location = new Point(414, 35);
			this.Button388.Name = "Button388";
			this.Button388.Size = new Size(72, 23);
			this.Button388.TabIndex = 8;
			this.Button388.Text = "Réduire";
			//
			//Button202
			//
			this.Button202.Location = new Point(144, 62);
			this.Button202.Name = "Button202";
			this.Button202.Size = new Size(217, 23);
			this.Button202.TabIndex = 15;
			this.Button202.Text = "1er POINT de la LIGNE de DECOUPE";
			//
			//Button203
			//
			this.Button203.Location = new Point(365, 62);
			this.Button203.Name = "Button203";
			this.Button203.Size = new Size(202, 23);
			this.Button203.TabIndex = 16;
			this.Button203.Text = "TOLE pour SUPPRIMER DECOUPES";
			//
			//Panel28
			//
			this.Panel28.Controls.Add(this.Button511);
			this.Panel28.Controls.Add(this.GroupBox59);
			this.Panel28.Controls.Add(this.Label68);
			this.Panel28.Controls.Add(this.Label70);
			this.Panel28.Controls.Add(this.PictureBox61);
			this.Panel28.Controls.Add(this.PictureBox62);
			this.Panel28.Controls.Add(this.PictureBox63);
			this.Panel28.Controls.Add(this.PictureBox64);
			this.Panel28.Controls.Add(this.PictureBox65);
			this.Panel28.Controls.Add(this.PictureBox66);
			this.Panel28.Controls.Add(this.GroupBox66);
			this.Panel28.Controls.Add(this.GroupBox73);
			this.Panel28.Controls.Add(this.Button229);
			this.Panel28.Controls.Add(this.Label124);
			this.Panel28.Controls.Add(this.Button501);
			this.Panel28.Controls.Add(this.Button502);
			this.Panel28.Controls.Add(this.Button503);
			this.Panel28.Controls.Add(this.Button206);
			this.Panel28.BorderStyle = BorderStyle.FixedSingle;
			this.Panel28.Location = new Point(104, 64);
			this.Panel28.Name = "Panel28";
			this.Panel28.Size = new Size(694, 306);
			this.Panel28.TabIndex = 69;
			this.Panel28.Visible = false;
			//
			//Panel29
			//
			this.Panel29.Controls.Add(this.GroupBox135);
			this.GroupBox135.Controls.Add(this.Label338);
			this.Panel29.Controls.Add(this.GroupBox134);
			this.GroupBox135.Controls.Add(this.ComboBox7);
			this.GroupBox135.Controls.Add(this.GroupBox136);
			this.GroupBox135.Controls.Add(this.ComboBox8);
			this.GroupBox135.Controls.Add(this.GroupBox137);
			this.Panel29.Controls.Add(this.GroupBox138);
			this.Panel29.Controls.Add(this.Label69);
			this.Panel28.Controls.Add(this.Button204);
			this.Panel29.Controls.Add(this.Button205);
			this.Panel28.Controls.Add(this.Button207);
			this.Panel29.Controls.Add(this.Button208);
			this.GroupBox134.Controls.Add(this.Button209);
			this.GroupBox134.Controls.Add(this.Button210);
			this.Panel29.Controls.Add(this.GroupBox67);
			this.Panel29.Controls.Add(this.Label71);
			this.Panel29.Controls.Add(this.GroupBox68);
			this.Panel29.Controls.Add(this.PictureBox67);
			this.Panel29.Controls.Add(this.Label74);
			this.Panel29.Controls.Add(this.TextBox5);
			this.GroupBox134.Controls.Add(this.Button484);
			this.Panel29.BorderStyle = BorderStyle.FixedSingle;
			this.Panel29.Location = new Point(104, 64);
			this.Panel29.Name = "Panel29";
			this.Panel29.Size = new Size(679, 527);
			this.Panel29.TabIndex = 70;
			this.Panel29.Visible = false;
			//
			//Label68
			//
			this.Label68.Location = new Point(227, 8);
			this.Label68.Name = "Label68";
			this.Label68.Size = new Size(142, 16);
			this.Label68.TabIndex = 2;
			this.Label68.Text = "Aucune sélection faite";
			//
			//Label69
			//
			this.Label69.Location = new Point(229, 361);
			this.Label69.Name = "Label69";
			this.Label69.Size = new Size(48, 16);
			this.Label69.TabIndex = 8;
			this.Label69.Text = "";
			//
			//Button204
			//
			this.Button204.Location = new Point(605, 275);
			this.Button204.Name = "Button204";
			this.Button204.Size = new Size(79, 23);
			this.Button204.TabIndex = 9;
			this.Button204.Text = "Continuer";
			//
			//Button205
			//
			this.Button205.Location = new Point(364, 361);
			this.Button205.Name = "Button205";
			this.Button205.Size = new Size(72, 23);
			this.Button205.TabIndex = 10;
			this.Button205.Text = "Enregistrer";
			//
			//Label70
			//
			this.Label70.Location = new Point(373, 8);
			this.Label70.Name = "Label70";
			this.Label70.Size = new Size(48, 16);
			this.Label70.TabIndex = 3;
			this.Label70.Text = "PLAN n°";
			//
			//Button207
			//
			this.Button207.Location = new Point(340, 248);
			this.Button207.Name = "Button207";
			this.Button207.Size = new Size(72, 23);
			this.Button207.TabIndex = 11;
			this.Button207.Text = "Voir";
			//
			//PictureBox61
			//
			this.PictureBox61.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox61.Location = new Point(425, 8);
			this.PictureBox61.Name = "PictureBox61";
			this.PictureBox61.Size = new Size(48, 48);
			this.PictureBox61.TabIndex = 4;
			//
			//PictureBox62
			//
			this.PictureBox62.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox62.Location = new Point(477, 8);
			this.PictureBox62.Name = "PictureBox62";
			this.PictureBox62.Size = new Size(48, 48);
			this.PictureBox62.TabIndex = 5;
			//
			//PictureBox63
			//
			this.PictureBox63.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox63.Location = new Point(529, 8);
			this.PictureBox63.Name = "PictureBox63";
			this.PictureBox63.Size = new Size(48, 48);
			this.PictureBox63.TabIndex = 6;
			//
			//PictureBox64
			//
			this.PictureBox64.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox64.Location = new Point(581, 8);
			this.PictureBox64.Name = "PictureBox64";
			this.PictureBox64.Size = new Size(48, 48);
			this.PictureBox64.TabIndex = 7;
			//
			//PictureBox65
			//
			this.PictureBox65.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox65.Location = new Point(633, 8);
			this.PictureBox65.Name = "PictureBox65";
			this.PictureBox65.Size = new Size(48, 48);
			this.PictureBox65.TabIndex = 8;
			//
			//PictureBox66
			//
			this.PictureBox66.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox66.Location = new Point(8, 63);
			this.PictureBox66.Name = "PictureBox66";
			this.PictureBox66.Size = new Size(48, 48);
			this.PictureBox66.TabIndex = 9;
			//
			//GroupBox66
			//
			this.GroupBox66.Controls.Add(this.RadioButton80);
			this.GroupBox66.Controls.Add(this.RadioButton81);
			this.GroupBox66.Location = new Point(60, 63);
			this.GroupBox66.Name = "GroupBox66";
			this.GroupBox66.Size = new Size(234, 48);
			this.GroupBox66.TabIndex = 10;
			this.GroupBox66.Text = "Colis";
			//
			//RadioButton80
			//
			this.RadioButton80.Location = new Point(8, 20);
			this.RadioButton80.Name = "RadioButton80";
			this.RadioButton80.Size = new Size(107, 20);
			this.RadioButton80.TabIndex = 0;
			this.RadioButton80.Text = "Avec ossature";
			//
			//RadioButton81
			//
			this.RadioButton81.Location = new Point(119, 20);
			this.RadioButton81.Name = "RadioButton81";
			this.RadioButton81.Size = new Size(107, 20);
			this.RadioButton81.TabIndex = 1;
			this.RadioButton81.Text = "Tôles seules";
			//
			//Button208
			//
			this.Button208.Location = new Point(516, 361);
			this.Button208.Name = "Button208";
			this.Button208.Size = new Size(72, 23);
			this.Button208.TabIndex = 12;
			this.Button208.Text = "Valider";
			//
			//Button209
			//
			this.Button209.Location = new Point(8, 20);
			this.Button209.Name = "Button209";
			this.Button209.Size = new Size(79, 23);
			this.Button209.TabIndex = 13;
			this.Button209.Text = "Débit tôles";
			//
			//Button210
			//
			this.Button210.Location = new Point(174, 20);
			this.Button210.Name = "Button210";
			this.Button210.Size = new Size(79, 23);
			this.Button210.TabIndex = 14;
			this.Button210.Text = "Calepinage";
			//
			//NumericUpDown45
			//
			this.NumericUpDown45.DecimalPlaces = 2;
			this.NumericUpDown45.Location = new Point(8, 40);
			this.NumericUpDown45.Maximum = 1000000000;
			this.NumericUpDown45.Minimum = -1000000000;
			this.NumericUpDown45.Name = "NumericUpDown45";
			this.NumericUpDown45.Size = new Size(80, 20);
			this.NumericUpDown45.TabIndex = 1;
			//
			//Button211
			//
			this.Button211.Location = new Point(92, 40);
			this.Button211.Name = "Button211";
			this.Button211.Size = new Size(64, 23);
			this.Button211.TabIndex = 2;
			this.Button211.Text = "Colis";
			//
			//Button212
			//
			this.Button212.Location = new Point(160, 40);
			this.Button212.Name = "Button212";
			this.Button212.Size = new Size(79, 23);
			this.Button212.TabIndex = 3;
			this.Button212.Text = "Calepinage";
			//
			//GroupBox67
			//
			this.GroupBox67.Controls.Add(this.Label72);
			this.GroupBox67.Controls.Add(this.NumericUpDown45);
			this.GroupBox67.Controls.Add(this.Button211);
			this.GroupBox67.Controls.Add(this.Button212);
			this.GroupBox67.Location = new Point(8, 390);
			this.GroupBox67.Name = "GroupBox67";
			this.GroupBox67.Size = new Size(259, 71);
			this.GroupBox67.TabIndex = 15;
			this.GroupBox67.Text = "Colis";
			//
			//Label71
			//
			this.Label71.Location = new Point(271, 392);
			this.Label71.Name = "Label71";
			this.Label71.Size = new Size(400, 16);
			this.Label71.TabIndex = 16;
			//
			//Label72
			//
			this.Label72.Location = new Point(8, 20);
			this.Label72.Name = "Label72";
			this.Label72.Size = new Size(243, 16);
			this.Label72.TabIndex = 0;
			//
			//GroupBox68
			//
			this.GroupBox68.Controls.Add(this.Button213);
			this.GroupBox68.Controls.Add(this.Button214);
			this.GroupBox68.Location = new Point(435, 416);
			this.GroupBox68.Name = "GroupBox68";
			this.GroupBox68.Size = new Size(214, 51);
			this.GroupBox68.TabIndex = 17;
			this.GroupBox68.Text = "Nom des couleurs";
			//
			//PictureBox67
			//
			this.PictureBox67.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox67.Location = new Point(8, 471);
			this.PictureBox67.Name = "PictureBox67";
			this.PictureBox67.Size = new Size(48, 48);
			this.PictureBox67.TabIndex = 18;
			//
			//Button213
			//
			this.Button213.Location = new Point(8, 20);
			this.Button213.Name = "Button213";
			this.Button213.Size = new Size(97, 23);
			this.Button213.TabIndex = 0;
			this.Button213.Text = "Donner un nom";
			//
			//Button214
			//
			this.Button214.Location = new Point(109, 20);
			this.Button214.Name = "Button214";
			this.Button214.Size = new Size(97, 23);
			this.Button214.TabIndex = 1;
			this.Button214.Text = "Donner un nom";
			//
			//Label74
			//
			this.Label74.Location = new Point(60, 495);
			this.Label74.Name = "Label74";
			this.Label74.Size = new Size(128, 16);
			this.Label74.TabIndex = 19;
			this.Label74.Text = "n°";
			//
			//TextBox5
			//
			this.TextBox5.Location = new Point(88, 471);
			this.TextBox5.Name = "TextBox5";
			this.TextBox5.Size = new Size(100, 20);
			this.TextBox5.TabIndex = 20;
			//
			//Panel30
			//
			this.Panel30.Controls.Add(this.Label73);
			this.Panel30.Controls.Add(this.Label75);
			this.Panel30.Controls.Add(this.TextBox6);
			this.Panel30.Controls.Add(this.TextBox8);
			this.Panel30.Controls.Add(this.Label78);
			this.Panel30.Controls.Add(this.TextBox9);
			this.Panel30.Controls.Add(this.Label79);
			this.Panel30.Controls.Add(this.TextBox10);
			this.Panel30.Controls.Add(this.Label80);
			this.Panel30.Controls.Add(this.TextBox11);
			this.Panel30.Controls.Add(this.Label81);
			this.Panel30.Controls.Add(this.Button215);
			this.GroupBox57.Controls.Add(this.Button93);
			this.Panel25.Controls.Add(this.Button216);
			this.Panel30.Controls.Add(this.Label82);
			this.Panel30.Controls.Add(this.TextBox19);
			this.Panel30.Controls.Add(this.TextBox20);
			this.Panel30.BorderStyle = BorderStyle.FixedSingle;
			this.Panel30.Location = new Point(104, 64);
			this.Panel30.Name = "Panel30";
			this.Panel30.Size = new Size(688, 87);
			this.Panel30.TabIndex = 71;
			this.Panel30.Visible = false;
			//
			//Label73
			//
			this.Label73.Location = new Point(164, 8);
			this.Label73.Name = "Label73";
			this.Label73.Size = new Size(48, 16);
			this.Label73.TabIndex = 0;
			this.Label73.Text = "Date";
			//
			//Label75
			//
			this.Label75.Location = new Point(8, 8);
			this.Label75.Name = "Label75";
			this.Label75.Size = new Size(48, 16);
			this.Label75.TabIndex = 1;
			this.Label75.Text = "Affaire";
			//
			//TextBox6
			//
			this.TextBox6.Location = new Point(60, 8);
			this.TextBox6.Name = "TextBox6";
			this.TextBox6.Size = new Size(100, 20);
			this.TextBox6.TabIndex = 2;
			//
			//TextBox8
			//
			this.TextBox8.Location = new Point(216, 8);
			this.TextBox8.Name = "TextBox8";
			this.TextBox8.Size = new Size(100, 20);
			this.TextBox8.TabIndex = 3;
			//
			//Label78
			//
			this.Label78.Location = new Point(320, 8);
			this.Label78.Name = "Label78";
			this.Label78.Size = new Size(48, 16);
			this.Label78.TabIndex = 4;
			this.Label78.Text = "Nom";
			//
			//TextBox9
			//
			this.TextBox9.Location = new Point(372, 8);
			this.TextBox9.Name = "TextBox9";
			this.TextBox9.Size = new Size(100, 20);
			this.TextBox9.TabIndex = 5;
			//
			//Label79
			//
			this.Label79.Location = new Point(476, 8);
			this.Label79.Name = "Label79";
			this.Label79.Size = new Size(48, 16);
			this.Label79.TabIndex = 6;
			this.Label79.Text = "Ville";
			//
			//TextBox10
			//
			this.TextBox10.Location = new Point(528, 8);
			this.TextBox10.Name = "TextBox10";
			this.TextBox10.Size = new Size(100, 20);
			this.TextBox10.TabIndex = 7;
			//
			//Label80
			//
			this.Label80.Location = new Point(8, 34);
			this.Label80.Name = "Label80";
			this.Label80.Size = new Size(48, 16);
			this.Label80.TabIndex = 8;
			this.Label80.Text = "Réf.";
			//
			//TextBox11
			//
			this.TextBox11.Location = new Point(60, 32);
			this.TextBox11.Name = "TextBox11";
			this.TextBox11.Size = new Size(100, 20);
			this.TextBox11.TabIndex = 9;
			//
			//Label81
			//
			this.Label81.Location = new Point(432, 34);
			this.Label81.Name = "Label81";
			this.Label81.Size = new Size(60, 16);
			this.Label81.TabIndex = 10;
			this.Label81.Text = "(séisme)";
			//
			//Button215
			//
			this.Button215.Location = new Point(8, 59);
			this.Button215.Name = "Button215";
			this.Button215.Size = new Size(72, 23);
			this.Button215.TabIndex = 11;
			this.Button215.Text = "O K";
			//
			//Button93
			//
			this.Button93.Location = new Point(8, 20);
			this.Button93.Name = "Button93";
			this.Button93.Size = new Size(192, 23);
			this.Button93.TabIndex = 12;
			this.Button93.Text = "TOLE à découper manuellement";
			//
			//Button216
			//
			this.Button216.Location = new Point(353, 90);
			this.Button216.Name = "Button216";
			this.Button216.Size = new Size(129, 23);
			this.Button216.TabIndex = 13;
			this.Button216.Text = "Plan de calepinage";
			//
			//Label82
			//
			this.Label82.Location = new Point(164, 34);
			this.Label82.Name = "Label82";
			this.Label82.Size = new Size(60, 16);
			this.Label82.TabIndex = 14;
			this.Label82.Text = "Commune";
			//
			//Panel31
			//
			this.Panel31.Controls.Add(this.Label83);
			this.Panel31.Controls.Add(this.Label84);
			this.Panel31.Controls.Add(this.Button217);
			this.Panel31.Controls.Add(this.GroupBox69);
			this.Panel31.BorderStyle = BorderStyle.FixedSingle;
			this.Panel31.Location = new Point(104, 64);
			this.Panel31.Name = "Panel31";
			this.Panel31.Size = new Size(619, 112);
			this.Panel31.TabIndex = 72;
			this.Panel31.Visible = false;
			//
			//Label83
			//
			this.Label83.Location = new Point(8, 8);
			this.Label83.Name = "Label83";
			this.Label83.Size = new Size(150, 16);
			this.Label83.TabIndex = 0;
			this.Label83.Text = "Plan n°";
			//
			//Label84
			//
			this.Label84.Location = new Point(8, 36);
			this.Label84.Name = "Label84";
			this.Label84.Size = new Size(365, 16);
			this.Label84.TabIndex = 1;
			this.Label84.Text = "Plan quelconque";
			//
			//Button217
			//
			this.Button217.Location = new Point(162, 8);
			this.Button217.Name = "Button217";
			this.Button217.Size = new Size(211, 23);
			this.Button217.TabIndex = 2;
			this.Button217.Text = "Calepinage / Plan de calepinage";
			//
			//GroupBox69
			//
			this.GroupBox69.Controls.Add(this.RadioButton82);
			this.GroupBox69.Controls.Add(this.RadioButton83);
			this.GroupBox69.Controls.Add(this.RadioButton84);
			this.GroupBox69.Controls.Add(this.RadioButton85);
			this.GroupBox69.Controls.Add(this.RadioButton86);
			this.GroupBox69.Location = new Point(377, 8);
			this.GroupBox69.Name = "GroupBox69";
			this.GroupBox69.Size = new Size(234, 96);
			this.GroupBox69.TabIndex = 3;
			this.GroupBox69.Text = "Face orientée";
			//
			//RadioButton82
			//
			this.RadioButton82.Location = new Point(8, 20);
			this.RadioButton82.Name = "RadioButton82";
			this.RadioButton82.Size = new Size(107, 20);
			this.RadioButton82.TabIndex = 0;
			this.RadioButton82.Text = "OUEST";
			//
			//RadioButton83
			//
			this.RadioButton83.Location = new Point(119, 20);
			this.RadioButton83.Name = "RadioButton83";
			this.RadioButton83.Size = new Size(107, 20);
			this.RadioButton83.TabIndex = 1;
			this.RadioButton83.Text = "EST";
			//
			//RadioButton84
			//
			this.RadioButton84.Location = new Point(8, 44);
			this.RadioButton84.Name = "RadioButton84";
			this.RadioButton84.Size = new Size(107, 20);
			this.RadioButton84.TabIndex = 2;
			this.RadioButton84.Text = "NORD";
			//
			//RadioButton85
			//
			this.RadioButton85.Location = new Point(119, 44);
			this.RadioButton85.Name = "RadioButton85";
			this.RadioButton85.Size = new Size(107, 20);
			this.RadioButton85.TabIndex = 3;
			this.RadioButton85.Text = "SUD";
			//
			//RadioButton86
			//
			this.RadioButton86.Location = new Point(8, 68);
			this.RadioButton86.Name = "RadioButton86";
			this.RadioButton86.Size = new Size(107, 20);
			this.RadioButton86.TabIndex = 4;
			this.RadioButton86.Text = "Versant";
			//
			//CheckBox54
			//
			this.CheckBox54.Location = new Point(145, 20);
			this.CheckBox54.Name = "CheckBox54";
			this.CheckBox54.Size = new Size(133, 20);
			this.CheckBox54.TabIndex = 1;
			this.CheckBox54.Text = "Axe Y de symétrie";
			//
			//CheckBox55
			//
			this.CheckBox55.Location = new Point(8, 44);
			this.CheckBox55.Name = "CheckBox55";
			this.CheckBox55.Size = new Size(133, 20);
			this.CheckBox55.TabIndex = 2;
			this.CheckBox55.Text = "Axe Z de symétrie";
			//
			//Button422
			//
			this.Button422.Location = new Point(965, 2);
			this.Button422.Name = "Button422";
			this.Button422.Size = new Size(104, 23);
			this.Button422.TabIndex = 73;
			this.Button422.Text = "Imprimer format";
			this.Button422.Enabled = false;
			//
			//Button424
			//
			this.Button424.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.Button424.Location = new Point(1136, 887);
			this.Button424.Name = "Button424";
			this.Button424.Size = new Size(112, 23);
			this.Button424.TabIndex = 1;
			this.Button424.Text = "Sismique E8";
			//
			//Panel57
			//
			this.GroupBox129.Controls.Add(this.NumericUpDown116);
			this.Panel57.Controls.Add(this.Button428);
			this.Panel57.Controls.Add(this.Label11);
			this.Panel57.Controls.Add(this.Label264);
			this.Panel57.Controls.Add(this.Label267);
			this.Panel57.Controls.Add(this.GroupBox111);
			this.Panel57.Controls.Add(this.GroupBox112);
			this.Panel57.Controls.Add(this.GroupBox113);
			this.Panel57.Controls.Add(this.GroupBox114);
			this.Panel57.Controls.Add(this.GroupBox128);
			this.Panel57.Controls.Add(this.GroupBox129);
			this.Panel57.Controls.Add(this.Label268);
			this.Panel57.Controls.Add(this.Label270);
			this.Panel57.Controls.Add(this.Label271);
			this.Panel57.Controls.Add(this.Label272);
			this.Panel57.Controls.Add(this.Button438);
			this.Panel57.Controls.Add(this.Button440);
			this.Panel57.Controls.Add(this.Button439);
			this.Panel57.Controls.Add(this.Button441);
			this.Panel57.Controls.Add(this.Button429);
			this.Panel57.Controls.Add(this.Label274);
			this.Panel57.Controls.Add(this.Label275);
			this.Panel57.Controls.Add(this.Label276);
			this.Panel57.BorderStyle = BorderStyle.FixedSingle;
			this.Panel57.Location = new Point(104, 64);
			this.Panel57.Name = "Panel57";
			this.Panel57.Size = new Size(496, 486);
			this.Panel57.TabIndex = 74;
			this.Panel57.Visible = false;
			//
			//Button428
			//
			this.Button428.Location = new Point(168, 8);
			this.Button428.Name = "Button428";
			this.Button428.Size = new Size(104, 23);
			this.Button428.TabIndex = 2;
			this.Button428.Text = "Carte sismique";
			//
			//Label11
			//
			this.Label11.Location = new Point(276, 8);
			this.Label11.Name = "Label11";
			this.Label11.Size = new Size(48, 16);
			this.Label11.TabIndex = 3;
			this.Label11.Text = "";
			//
			//Label264
			//
			this.Label264.Location = new Point(328, 8);
			this.Label264.Name = "Label264";
			this.Label264.Size = new Size(54, 16);
			this.Label264.TabIndex = 4;
			this.Label264.Text = "";
			//
			//Label267
			//
			this.Label267.Location = new Point(8, 35);
			this.Label267.Name = "Label267";
			this.Label267.Size = new Size(160, 16);
			this.Label267.TabIndex = 5;
			//
			//GroupBox111
			//
			this.GroupBox111.Location = new Point(172, 35);
			this.GroupBox111.Name = "GroupBox111";
			this.GroupBox111.Size = new Size(68, 28);
			this.GroupBox111.TabIndex = 6;
			this.GroupBox111.Text = "";
			//
			//GroupBox112
			//
			this.GroupBox112.Controls.Add(this.Button425);
			this.GroupBox112.Controls.Add(this.Button426);
			this.GroupBox112.Controls.Add(this.Button427);
			this.GroupBox112.Controls.Add(this.Button430);
			this.GroupBox112.Controls.Add(this.Button431);
			this.GroupBox112.Controls.Add(this.Button432);
			this.GroupBox112.Controls.Add(this.Label269);
			this.GroupBox112.Controls.Add(this.Label273);
			this.GroupBox112.Location = new Point(8, 67);
			this.GroupBox112.Name = "GroupBox112";
			this.GroupBox112.Size = new Size(284, 125);
			this.GroupBox112.TabIndex = 7;
			this.GroupBox112.Text = "Catégorie";
			//
			//Label268
			//
			this.Label268.Location = new Point(8, 196);
			this.Label268.Name = "Label268";
			this.Label268.Size = new Size(24, 16);
			this.Label268.TabIndex = 6;
			//
			//Button425
			//
			this.Button425.Location = new Point(8, 20);
			this.Button425.Name = "Button425";
			this.Button425.Size = new Size(110, 23);
			this.Button425.TabIndex = 0;
			this.Button425.Text = "Catégorie I";
			//
			//Button426
			//
			this.Button426.Location = new Point(122, 20);
			this.Button426.Name = "Button426";
			this.Button426.Size = new Size(110, 23);
			this.Button426.TabIndex = 1;
			this.Button426.Text = "Catégorie II";
			//
			//Button427
			//
			this.Button427.Location = new Point(8, 47);
			this.Button427.Name = "Button427";
			this.Button427.Size = new Size(110, 23);
			this.Button427.TabIndex = 2;
			this.Button427.Text = "Catégorie III";
			//
			//Button430
			//
			this.Button430.Location = new Point(122, 47);
			this.Button430.Name = "Button430";
			this.Button430.Size = new Size(110, 23);
			this.Button430.TabIndex = 3;
			this.Button430.Text = "Catégorie IV";
			//
			//Button431
			//
			this.Button431.Location = new Point(8, 74);
			this.Button431.Name = "Button431";
			this.Button431.Size = new Size(154, 23);
			this.Button431.TabIndex = 4;
			this.Button431.Text = "Aide catégories";
			//
			//Button432
			//
			this.Button432.Location = new Point(166, 74);
			this.Button432.Name = "Button432";
			this.Button432.Size = new Size(110, 23);
			this.Button432.TabIndex = 5;
			this.Button432.Text = "Aide ERP";
			//
			//Label269
			//
			this.Label269.Location = new Point(8, 101);
			this.Label269.Name = "Label269";
			this.Label269.Size = new Size(160, 16);
			this.Label269.TabIndex = 6;
			//
			//Label270
			//
			this.Label270.Location = new Point(36, 196);
			this.Label270.Name = "Label270";
			this.Label270.Size = new Size(112, 16);
			this.Label270.TabIndex = 7;
			this.Label270.Text = "Ag= Agr * Gamma_i";
			//
			//Label271
			//
			this.Label271.Location = new Point(8, 214);
			this.Label271.Name = "Label271";
			this.Label271.Size = new Size(478, 16);
			this.Label271.TabIndex = 8;
			this.Label271.Text = "Zone";
			//
			//Label272
			//
			this.Label272.Location = new Point(152, 196);
			this.Label272.Name = "Label272";
			this.Label272.Size = new Size(124, 16);
			this.Label272.TabIndex = 9;
			//
			//Label273
			//
			this.Label273.Location = new Point(172, 101);
			this.Label273.Name = "Label273";
			this.Label273.Size = new Size(54, 16);
			this.Label273.TabIndex = 7;
			this.Label273.Text = "";
			//
			//GroupBox113
			//
			this.GroupBox113.Controls.Add(this.Button433);
			this.GroupBox113.Controls.Add(this.Button434);
			this.GroupBox113.Controls.Add(this.Button435);
			this.GroupBox113.Controls.Add(this.Button436);
			this.GroupBox113.Controls.Add(this.Button437);
			this.GroupBox113.Location = new Point(296, 67);
			this.GroupBox113.Name = "GroupBox113";
			this.GroupBox113.Size = new Size(192, 105);
			this.GroupBox113.TabIndex = 8;
			this.GroupBox113.Text = "Sol";
			//
			//Button433
			//
			this.Button433.Location = new Point(8, 20);
			this.Button433.Name = "Button433";
			this.Button433.Size = new Size(80, 23);
			this.Button433.TabIndex = 0;
			this.Button433.Text = "Sol A";
			//
			//Button434
			//
			this.Button434.Location = new Point(92, 20);
			this.Button434.Name = "Button434";
			this.Button434.Size = new Size(80, 23);
			this.Button434.TabIndex = 1;
			this.Button434.Text = "Sol B";
			//
			//Button435
			//
			this.Button435.Location = new Point(8, 47);
			this.Button435.Name = "Button435";
			this.Button435.Size = new Size(80, 23);
			this.Button435.TabIndex = 2;
			this.Button435.Text = "Sol C";
			//
			//Button436
			//
			this.Button436.Location = new Point(92, 47);
			this.Button436.Name = "Button436";
			this.Button436.Size = new Size(80, 23);
			this.Button436.TabIndex = 3;
			this.Button436.Text = "Sol D";
			//
			//Button437
			//
			this.Button437.Location = new Point(8, 74);
			this.Button437.Name = "Button437";
			this.Button437.Size = new Size(80, 23);
			this.Button437.TabIndex = 4;
			this.Button437.Text = "Sol E";
			//
			//Label274
			//
			this.Label274.Location = new Point(8, 232);
			this.Label274.Name = "Label274";
			this.Label274.Size = new Size(20, 16);
			this.Label274.TabIndex = 1;
			//
			//Button438
			//
			this.Button438.Location = new Point(8, 252);
			this.Button438.Name = "Button438";
			this.Button438.Size = new Size(80, 23);
			this.Button438.TabIndex = 10;
			this.Button438.Text = "Aide sols";
			//
			//Label275
			//
			this.Label275.Location = new Point(32, 232);
			this.Label275.Name = "Label275";
			this.Label275.Size = new Size(200, 16);
			this.Label275.TabIndex = 2;
			this.Label275.Text = "H : S=";
			//
			//Label276
			//
			this.Label276.Location = new Point(236, 232);
			this.Label276.Name = "Label276";
			this.Label276.Size = new Size(250, 16);
			this.Label276.TabIndex = 3;
			this.Label276.Text = "V : Avg=";
			//
			//Button439
			//
			this.Button439.Location = new Point(168, 252);
			this.Button439.Name = "Button439";
			this.Button439.Size = new Size(72, 23);
			this.Button439.TabIndex = 4;
			this.Button439.Text = "Imprimer";
			//
			//GroupBox114
			//
			this.GroupBox114.Controls.Add(this.Label277);
			this.GroupBox114.Controls.Add(this.Label278);
			this.GroupBox114.Controls.Add(this.Label279);
			this.GroupBox114.Controls.Add(this.Label280);
			this.GroupBox114.Location = new Point(8, 288);
			this.GroupBox114.Name = "GroupBox114";
			this.GroupBox114.Size = new Size(478, 72);
			this.GroupBox114.TabIndex = 9;
			this.GroupBox114.Text = "Spectre";
			this.GroupBox114.Visible = false;
			//
			//Button440
			//
			this.Button440.Location = new Point(92, 252);
			this.Button440.Name = "Button440";
			this.Button440.Size = new Size(72, 23);
			this.Button440.TabIndex = 11;
			this.Button440.Text = "Aperçu";
			//
			//Button441
			//
			this.Button441.Location = new Point(244, 252);
			this.Button441.Name = "Button441";
			this.Button441.Size = new Size(72, 23);
			this.Button441.TabIndex = 12;
			this.Button441.Text = "Aide logo";
			//
			//GroupBox115
			//
			this.GroupBox115.Controls.Add(this.Label281);
			this.GroupBox115.Controls.Add(this.Label282);
			this.GroupBox115.Controls.Add(this.Button442);
			this.GroupBox115.Location = new Point(320, 370);
			this.GroupBox115.Name = "GroupBox115";
			this.GroupBox115.Size = new Size(236, 51);
			this.GroupBox115.TabIndex = 6;
			this.GroupBox115.Text = "";
			//
			//TextBox19
			//
			this.TextBox19.Location = new Point(224, 32);
			this.TextBox19.Name = "TextBox19";
			this.TextBox19.Size = new Size(100, 20);
			this.TextBox19.TabIndex = 15;
			//
			//Label281
			//
			this.Label281.Location = new Point(8, 20);
			this.Label281.Name = "Label281";
			this.Label281.Size = new Size(54, 16);
			this.Label281.TabIndex = 0;
			this.Label281.Text = "";
			//
			//TextBox20
			//
			this.TextBox20.Location = new Point(328, 32);
			this.TextBox20.Name = "TextBox20";
			this.TextBox20.Size = new Size(100, 20);
			this.TextBox20.TabIndex = 16;
			//
			//Label282
			//
			this.Label282.Location = new Point(66, 20);
			this.Label282.Name = "Label282";
			this.Label282.Size = new Size(54, 16);
			this.Label282.TabIndex = 1;
			this.Label282.Text = "";
			//
			//Button442
			//
			this.Button442.Location = new Point(124, 20);
			this.Button442.Name = "Button442";
			this.Button442.Size = new Size(104, 23);
			this.Button442.TabIndex = 2;
			this.Button442.Text = "Cas de charges";
			//
			//GroupBox116
			//
			this.GroupBox116.Location = new Point(100, 425);
			this.GroupBox116.Name = "GroupBox116";
			this.GroupBox116.Size = new Size(244, 51);
			this.GroupBox116.TabIndex = 7;
			this.GroupBox116.Text = "";
			//
			//GroupBox117
			//
			this.GroupBox117.Controls.Add(this.RichTextBox4);
			this.GroupBox117.Controls.Add(this.Button344);
			this.GroupBox117.Controls.Add(this.Button345);
			this.GroupBox117.Controls.Add(this.Button477);
			this.GroupBox117.Controls.Add(this.Button478);
			this.GroupBox117.Controls.Add(this.Button479);
			this.GroupBox117.Controls.Add(this.Button445);
			this.GroupBox117.Controls.Add(this.Button446);
			this.GroupBox116.Controls.Add(this.ComboBox3);
			this.GroupBox116.Controls.Add(this.Label283);
			this.GroupBox117.Location = new Point(8, 84);
			this.GroupBox117.Name = "GroupBox117";
			this.GroupBox117.Size = new Size(681, 205);
			this.GroupBox117.TabIndex = 8;
			this.GroupBox117.Text = "Neige";
			this.GroupBox117.Visible = false;
			//
			//Button445
			//
			this.Button445.Location = new Point(8, 174);
			this.Button445.Name = "Button445";
			this.Button445.Size = new Size(160, 23);
			this.Button445.TabIndex = 6;
			this.Button445.Text = "Neige normale";
			//
			//Button446
			//
			this.Button446.Location = new Point(172, 174);
			this.Button446.Name = "Button446";
			this.Button446.Size = new Size(64, 23);
			this.Button446.TabIndex = 7;
			this.Button446.Text = "NGaccu1";
			//
			//ComboBox3
			//
			this.ComboBox3.Location = new Point(66, 18);
			this.ComboBox3.Name = "ComboBox3";
			this.ComboBox3.Size = new Size(170, 21);
			this.ComboBox3.TabIndex = 8;
			this.ComboBox3.Items.AddRange(new object[] { "1 versant", "1 versant + acrotère", "2 versants", "2 versants + acrotères", "versants multiples", "versants multiples + acrotères" });
			//
			//Label283
			//
			this.Label283.Location = new Point(8, 22);
			this.Label283.Name = "Label283";
			this.Label283.Size = new Size(54, 16);
			this.Label283.TabIndex = 9;
			this.Label283.Text = "Toiture";
			//
			//GroupBox118
			//
			this.GroupBox118.Controls.Add(this.Button443);
			this.GroupBox118.Location = new Point(8, 425);
			this.GroupBox118.Name = "GroupBox118";
			this.GroupBox118.Size = new Size(88, 51);
			this.GroupBox118.TabIndex = 9;
			this.GroupBox118.Text = "Vent EC";
			//
			//Button443
			//
			this.Button443.Location = new Point(8, 20);
			this.Button443.Name = "Button443";
			this.Button443.Size = new Size(72, 23);
			this.Button443.TabIndex = 0;
			this.Button443.Text = "Vent";
			//
			//Panel58
			//
			this.Panel58.Controls.Add(this.GroupBox120);
			this.Panel58.Controls.Add(this.GroupBox121);
			this.Panel58.Controls.Add(this.GroupBox122);
			this.Panel58.Controls.Add(this.Label285);
			this.Panel58.Controls.Add(this.Label286);
			this.Panel58.Controls.Add(this.Label287);
			this.Panel58.Controls.Add(this.Label288);
			this.Panel58.Controls.Add(this.Label289);
			this.Panel58.Controls.Add(this.Button444);
			this.Panel58.Controls.Add(this.GroupBox119);
			this.Panel58.BorderStyle = BorderStyle.FixedSingle;
			this.Panel58.Location = new Point(104, 64);
			this.Panel58.Name = "Panel58";
			this.Panel58.Size = new Size(432, 196);
			this.Panel58.TabIndex = 75;
			this.Panel58.Visible = false;
			//
			//Label285
			//
			this.Label285.Location = new Point(8, 8);
			this.Label285.Name = "Label285";
			this.Label285.Size = new Size(150, 30);
			this.Label285.TabIndex = 3;
			this.Label285.Text = "NEIGE bâtiment 1 versant";
			//
			//Label286
			//
			this.Label286.Location = new Point(162, 8);
			this.Label286.Name = "Label286";
			this.Label286.Size = new Size(54, 16);
			this.Label286.TabIndex = 4;
			this.Label286.Text = "";
			//
			//Label287
			//
			this.Label287.Location = new Point(220, 8);
			this.Label287.Name = "Label287";
			this.Label287.Size = new Size(117, 16);
			this.Label287.TabIndex = 5;
			this.Label287.Text = "Coeff. extérieur =";
			//
			//Label288
			//
			this.Label288.Location = new Point(220, 26);
			this.Label288.Name = "Label288";
			this.Label288.Size = new Size(117, 16);
			this.Label288.TabIndex = 6;
			this.Label288.Text = "Coeff. intérieur =";
			//
			//Label289
			//
			this.Label289.Location = new Point(8, 42);
			this.Label289.Name = "Label289";
			this.Label289.Size = new Size(419, 16);
			this.Label289.TabIndex = 7;
			this.Label289.Text = "Vent kg/m² * Travée * (Ce*Kdc";
			//
			//Button444
			//
			this.Button444.Location = new Point(341, 8);
			this.Button444.Name = "Button444";
			this.Button444.Size = new Size(64, 23);
			this.Button444.TabIndex = 8;
			this.Button444.Text = "Autre";
			//
			//GroupBox119
			//
			this.GroupBox119.Controls.Add(this.Button447);
			this.GroupBox119.Controls.Add(this.Button448);
			this.GroupBox119.Controls.Add(this.Button449);
			this.GroupBox119.Controls.Add(this.Button450);
			this.GroupBox119.Controls.Add(this.Button451);
			this.GroupBox119.Controls.Add(this.NumericUpDown105);
			this.GroupBox119.Controls.Add(this.Button463);
			this.GroupBox119.Controls.Add(this.Button464);
			this.GroupBox119.Controls.Add(this.Button465);
			this.GroupBox119.Controls.Add(this.Button466);
			this.GroupBox119.Controls.Add(this.Button467);
			this.GroupBox119.Controls.Add(this.Label295);
			this.GroupBox119.Controls.Add(this.Label296);
			this.GroupBox119.Controls.Add(this.Label297);
			this.GroupBox119.Controls.Add(this.Label298);
			this.GroupBox119.Location = new Point(8, 64);
			this.GroupBox119.Name = "GroupBox119";
			this.GroupBox119.Size = new Size(419, 125);
			this.GroupBox119.TabIndex = 9;
			this.GroupBox119.Text = "";
			this.GroupBox119.Visible = false;
			//
			//Label85
			//
			this.Label85.Location = new Point(571, 62);
			this.Label85.Name = "Label85";
			this.Label85.Size = new Size(48, 16);
			this.Label85.TabIndex = 17;
			this.Label85.Text = "";
			//
			//Label86
			//
			this.Label86.Location = new Point(623, 62);
			this.Label86.Name = "Label86";
			this.Label86.Size = new Size(48, 16);
			this.Label86.TabIndex = 18;
			this.Label86.Text = "";
			//
			//Label87
			//
			this.Label87.Location = new Point(8, 89);
			this.Label87.Name = "Label87";
			this.Label87.Size = new Size(48, 16);
			this.Label87.TabIndex = 19;
			this.Label87.Text = "";
			//
			//Panel32
			//
			this.Panel32.Controls.Add(this.Label88);
			this.Panel32.Controls.Add(this.Label89);
			this.Panel32.Controls.Add(this.GroupBox70);
			this.Panel32.Controls.Add(this.GroupBox71);
			this.Panel32.BorderStyle = BorderStyle.FixedSingle;
			this.Panel32.Location = new Point(104, 64);
			this.Panel32.Name = "Panel32";
			this.Panel32.Size = new Size(684, 244);
			this.Panel32.TabIndex = 76;
			this.Panel32.Visible = false;
			//
			//Label88
			//
			this.Label88.Location = new Point(8, 8);
			this.Label88.Name = "Label88";
			this.Label88.Size = new Size(48, 16);
			this.Label88.TabIndex = 0;
			this.Label88.Text = "";
			//
			//Label89
			//
			this.Label89.Location = new Point(60, 8);
			this.Label89.Name = "Label89";
			this.Label89.Size = new Size(48, 16);
			this.Label89.TabIndex = 1;
			this.Label89.Text = "";
			//
			//GroupBox70
			//
			this.GroupBox70.Controls.Add(this.RadioButton87);
			this.GroupBox70.Controls.Add(this.RadioButton88);
			this.GroupBox70.Controls.Add(this.RadioButton89);
			this.GroupBox70.Controls.Add(this.Button218);
			this.GroupBox70.Controls.Add(this.RadioButton90);
			this.GroupBox70.Controls.Add(this.RadioButton66);
			this.GroupBox70.Location = new Point(112, 8);
			this.GroupBox70.Name = "GroupBox70";
			this.GroupBox70.Size = new Size(358, 75);
			this.GroupBox70.TabIndex = 2;
			this.GroupBox70.Text = "Nouveau plan ou copie";
			//
			//RadioButton87
			//
			this.RadioButton87.Location = new Point(8, 20);
			this.RadioButton87.Name = "RadioButton87";
			this.RadioButton87.Size = new Size(107, 20);
			this.RadioButton87.TabIndex = 0;
			this.RadioButton87.Text = "Nouveau plan";
			//
			//RadioButton88
			//
			this.RadioButton88.Location = new Point(119, 20);
			this.RadioButton88.Name = "RadioButton88";
			this.RadioButton88.Size = new Size(107, 20);
			this.RadioButton88.TabIndex = 1;
			this.RadioButton88.Text = "Copie long.";
			//
			//RadioButton89
			//
			this.RadioButton89.Location = new Point(8, 44);
			this.RadioButton89.Name = "RadioButton89";
			this.RadioButton89.Size = new Size(107, 20);
			this.RadioButton89.TabIndex = 2;
			this.RadioButton89.Text = "Copie trans.";
			//
			//Button218
			//
			this.Button218.Location = new Point(119, 44);
			this.Button218.Name = "Button218";
			this.Button218.Size = new Size(107, 23);
			this.Button218.TabIndex = 3;
			this.Button218.Text = "Créer / copier";
			//
			//GroupBox71
			//
			this.GroupBox71.Controls.Add(this.Label90);
			this.GroupBox71.Controls.Add(this.NumericUpDown46);
			this.GroupBox71.Controls.Add(this.Label91);
			this.GroupBox71.Controls.Add(this.NumericUpDown49);
			this.GroupBox71.Controls.Add(this.Label92);
			this.GroupBox71.Controls.Add(this.Button219);
			this.GroupBox71.Controls.Add(this.Button220);
			this.GroupBox71.Controls.Add(this.Button221);
			this.GroupBox71.Controls.Add(this.Label93);
			this.GroupBox71.Controls.Add(this.Label94);
			this.GroupBox71.Controls.Add(this.Label95);
			this.GroupBox71.Controls.Add(this.Label96);
			this.GroupBox71.Controls.Add(this.Label97);
			this.GroupBox71.Controls.Add(this.Label98);
			this.GroupBox71.Controls.Add(this.Label99);
			this.GroupBox71.Controls.Add(this.Label100);
			this.GroupBox71.Controls.Add(this.Label101);
			this.GroupBox71.Controls.Add(this.Label102);
			this.GroupBox71.Controls.Add(this.Label104);
			this.GroupBox71.Controls.Add(this.Label105);
			this.GroupBox71.Controls.Add(this.Label106);
			this.GroupBox71.Controls.Add(this.Label107);
			this.GroupBox71.Controls.Add(this.Label108);
			this.GroupBox71.Controls.Add(this.Label109);
			this.GroupBox71.Controls.Add(this.Label110);
			this.GroupBox71.Controls.Add(this.Label112);
			this.GroupBox71.Controls.Add(this.Label113);
			this.GroupBox71.Controls.Add(this.Label114);
			this.GroupBox71.Controls.Add(this.Label115);
			this.GroupBox71.Controls.Add(this.Label116);
			this.GroupBox71.Controls.Add(this.CheckBox3);
			this.GroupBox71.Controls.Add(this.CheckBox7);
			this.GroupBox71.Controls.Add(this.Label117);
			this.GroupBox71.Controls.Add(this.Label50);
			this.GroupBox71.Controls.Add(this.Label118);
			this.GroupBox71.Controls.Add(this.Label119);
			this.GroupBox71.Controls.Add(this.Button222);
			this.Panel6.Controls.Add(this.Button223);
			this.GroupBox71.Location = new Point(8, 87);
			this.GroupBox71.Name = "GroupBox71";
			this.GroupBox71.Size = new Size(668, 149);
			this.GroupBox71.TabIndex = 3;
			this.GroupBox71.Text = "Sélection plan à copier";
			//
			//RadioButton90
			//
			this.RadioButton90.Location = new Point(230, 20);
			this.RadioButton90.Name = "RadioButton90";
			this.RadioButton90.Size = new Size(120, 20);
			this.RadioButton90.TabIndex = 4;
			this.RadioButton90.Text = "Copie versant";
			//
			//Label90
			//
			this.Label90.Location = new Point(119, 20);
			this.Label90.Name = "Label90";
			this.Label90.Size = new Size(50, 16);
			this.Label90.TabIndex = 1;
			this.Label90.Text = "Plan N°";
			//
			//NumericUpDown46
			//
			this.NumericUpDown46.Location = new Point(171, 20);
			this.NumericUpDown46.Maximum = 1000000000;
			this.NumericUpDown46.Minimum = -1000000000;
			this.NumericUpDown46.Name = "NumericUpDown46";
			this.NumericUpDown46.Size = new Size(80, 20);
			this.NumericUpDown46.TabIndex = 2;
			//
			//Label91
			//
			this.Label91.Location = new Point(255, 20);
			this.Label91.Name = "Label91";
			this.Label91.Size = new Size(123, 16);
			this.Label91.TabIndex = 3;
			this.Label91.Text = "Nouvelle position Y";
			//
			//NumericUpDown49
			//
			this.NumericUpDown49.Location = new Point(382, 20);
			this.NumericUpDown49.Maximum = 1000000000;
			this.NumericUpDown49.Minimum = -1000000000;
			this.NumericUpDown49.Name = "NumericUpDown49";
			this.NumericUpDown49.Size = new Size(80, 20);
			this.NumericUpDown49.TabIndex = 4;
			//
			//Label92
			//
			this.Label92.Location = new Point(466, 20);
			this.Label92.Name = "Label92";
			this.Label92.Size = new Size(54, 16);
			this.Label92.TabIndex = 5;
			this.Label92.Text = "Supprimé";
			//
			//Button219
			//
			this.Button219.Location = new Point(524, 20);
			this.Button219.Name = "Button219";
			this.Button219.Size = new Size(104, 23);
			this.Button219.TabIndex = 6;
			this.Button219.Text = "Copier le plan";
			//
			//Button220
			//
			this.Button220.Location = new Point(8, 47);
			this.Button220.Name = "Button220";
			this.Button220.Size = new Size(79, 23);
			this.Button220.TabIndex = 7;
			this.Button220.Text = "Retour";
			//
			//Button221
			//
			this.Button221.Location = new Point(91, 47);
			this.Button221.Name = "Button221";
			this.Button221.Size = new Size(123, 23);
			this.Button221.TabIndex = 8;
			this.Button221.Text = "POINT de SYMETRIE";
			//
			//Label93
			//
			this.Label93.Location = new Point(218, 47);
			this.Label93.Name = "Label93";
			this.Label93.Size = new Size(130, 16);
			this.Label93.TabIndex = 9;
			this.Label93.Text = "un point de symétrie";
			//
			//Label94
			//
			this.Label94.Location = new Point(352, 47);
			this.Label94.Name = "Label94";
			this.Label94.Size = new Size(48, 16);
			this.Label94.TabIndex = 10;
			this.Label94.Text = "";
			//
			//Label95
			//
			this.Label95.Location = new Point(404, 47);
			this.Label95.Name = "Label95";
			this.Label95.Size = new Size(48, 16);
			this.Label95.TabIndex = 11;
			this.Label95.Text = "";
			//
			//Label96
			//
			this.Label96.Location = new Point(456, 47);
			this.Label96.Name = "Label96";
			this.Label96.Size = new Size(48, 16);
			this.Label96.TabIndex = 12;
			this.Label96.Text = "";
			//
			//Label97
			//
			this.Label97.Location = new Point(508, 47);
			this.Label97.Name = "Label97";
			this.Label97.Size = new Size(48, 16);
			this.Label97.TabIndex = 13;
			this.Label97.Text = "";
			//
			//Label98
			//
			this.Label98.Location = new Point(560, 47);
			this.Label98.Name = "Label98";
			this.Label98.Size = new Size(48, 16);
			this.Label98.TabIndex = 14;
			this.Label98.Text = "";
			//
			//Label99
			//
			this.Label99.Location = new Point(612, 47);
			this.Label99.Name = "Label99";
			this.Label99.Size = new Size(48, 16);
			this.Label99.TabIndex = 15;
			this.Label99.Text = "";
			//
			//Label100
			//
			this.Label100.Location = new Point(8, 74);
			this.Label100.Name = "Label100";
			this.Label100.Size = new Size(54, 16);
			this.Label100.TabIndex = 16;
			this.Label100.Text = "";
			//
			//Label101
			//
			this.Label101.Location = new Point(66, 74);
			this.Label101.Name = "Label101";
			this.Label101.Size = new Size(54, 16);
			this.Label101.TabIndex = 17;
			this.Label101.Text = "";
			//
			//Label102
			//
			this.Label102.Location = new Point(124, 74);
			this.Label102.Name = "Label102";
			this.Label102.Size = new Size(54, 16);
			this.Label102.TabIndex = 18;
			this.Label102.Text = "";
			//
			//Label104
			//
			this.Label104.Location = new Point(182, 74);
			this.Label104.Name = "Label104";
			this.Label104.Size = new Size(54, 16);
			this.Label104.TabIndex = 19;
			this.Label104.Text = "";
			//
			//Label105
			//
			this.Label105.Location = new Point(240, 74);
			this.Label105.Name = "Label105";
			this.Label105.Size = new Size(54, 16);
			this.Label105.TabIndex = 20;
			this.Label105.Text = "";
			//
			//Label106
			//
			this.Label106.Location = new Point(298, 74);
			this.Label106.Name = "Label106";
			this.Label106.Size = new Size(54, 16);
			this.Label106.TabIndex = 21;
			this.Label106.Text = "";
			//
			//Label107
			//
			this.Label107.Location = new Point(356, 74);
			this.Label107.Name = "Label107";
			this.Label107.Size = new Size(54, 16);
			this.Label107.TabIndex = 22;
			this.Label107.Text = "";
			//
			//Label108
			//
			this.Label108.Location = new Point(414, 74);
			this.Label108.Name = "Label108";
			this.Label108.Size = new Size(54, 16);
			this.Label108.TabIndex = 23;
			this.Label108.Text = "";
			//
			//Label109
			//
			this.Label109.Location = new Point(472, 74);
			this.Label109.Name = "Label109";
			this.Label109.Size = new Size(54, 16);
			this.Label109.TabIndex = 24;
			this.Label109.Text = "";
			//
			//Label110
			//
			this.Label110.Location = new Point(530, 74);
			this.Label110.Name = "Label110";
			this.Label110.Size = new Size(54, 16);
			this.Label110.TabIndex = 25;
			this.Label110.Text = "";
			//
			//Label112
			//
			this.Label112.Location = new Point(588, 74);
			this.Label112.Name = "Label112";
			this.Label112.Size = new Size(54, 16);
			this.Label112.TabIndex = 26;
			this.Label112.Text = "";
			//
			//Label113
			//
			this.Label113.Location = new Point(8, 94);
			this.Label113.Name = "Label113";
			this.Label113.Size = new Size(54, 16);
			this.Label113.TabIndex = 27;
			this.Label113.Text = "";
			//
			//Label114
			//
			this.Label114.Location = new Point(66, 94);
			this.Label114.Name = "Label114";
			this.Label114.Size = new Size(54, 16);
			this.Label114.TabIndex = 28;
			this.Label114.Text = "";
			//
			//Label115
			//
			this.Label115.Location = new Point(124, 94);
			this.Label115.Name = "Label115";
			this.Label115.Size = new Size(54, 16);
			this.Label115.TabIndex = 29;
			this.Label115.Text = "";
			//
			//Label116
			//
			this.Label116.Location = new Point(182, 94);
			this.Label116.Name = "Label116";
			this.Label116.Size = new Size(54, 16);
			this.Label116.TabIndex = 30;
			this.Label116.Text = "";
			//
			//CheckBox3
			//
			this.CheckBox3.Location = new Point(240, 94);
			this.CheckBox3.Name = "CheckBox3";
			this.CheckBox3.Size = new Size(82, 20);
			this.CheckBox3.TabIndex = 31;
			this.CheckBox3.Text = "CheckBox3";
			this.CheckBox3.Visible = false;
			//
			//CheckBox7
			//
			this.CheckBox7.Location = new Point(326, 94);
			this.CheckBox7.Name = "CheckBox7";
			this.CheckBox7.Size = new Size(82, 20);
			this.CheckBox7.TabIndex = 32;
			this.CheckBox7.Text = "CheckBox7";
			this.CheckBox7.Visible = false;
			//
			//Label117
			//
			this.Label117.Location = new Point(412, 94);
			this.Label117.Name = "Label117";
			this.Label117.Size = new Size(54, 16);
			this.Label117.TabIndex = 33;
			this.Label117.Text = "";
			//
			//Label50
			//
			this.Label50.Location = new Point(470, 94);
			this.Label50.Name = "Label50";
			this.Label50.Size = new Size(48, 16);
			this.Label50.TabIndex = 34;
			this.Label50.Text = "";
			//
			//Label118
			//
			this.Label118.Location = new Point(522, 94);
			this.Label118.Name = "Label118";
			this.Label118.Size = new Size(54, 16);
			this.Label118.TabIndex = 35;
			this.Label118.Text = "";
			//
			//Label119
			//
			this.Label119.Location = new Point(580, 94);
			this.Label119.Name = "Label119";
			this.Label119.Size = new Size(54, 16);
			this.Label119.TabIndex = 36;
			this.Label119.Text = "";
			//
			//Button222
			//
			this.Button222.Location = new Point(8, 118);
			this.Button222.Name = "Button222";
			this.Button222.Size = new Size(66, 23);
			this.Button222.TabIndex = 37;
			this.Button222.Text = "Aide logo";
			//
			//Button223
			//
			this.Button223.Location = new Point(422, 346);
			this.Button223.Name = "Button223";
			this.Button223.Size = new Size(211, 23);
			this.Button223.TabIndex = 38;
			this.Button223.Text = "OUVRIR FENETRE de VISUALISATION";
			//
			//Button481
			//
			this.Button481.Location = new Point(476, 218);
			this.Button481.Name = "Button481";
			this.Button481.Size = new Size(173, 23);
			this.Button481.TabIndex = 23;
			this.Button481.Text = "BARRES pour changer UR en";
			//
			//CheckBox58
			//
			this.CheckBox58.Location = new Point(554, 297);
			this.CheckBox58.Name = "CheckBox58";
			this.CheckBox58.Size = new Size(110, 20);
			this.CheckBox58.TabIndex = 24;
			this.CheckBox58.Text = "Valeurs flèches";
			//
			//Button483
			//
			this.Button483.Location = new Point(501, 33);
			this.Button483.Name = "Button483";
			this.Button483.Size = new Size(72, 23);
			this.Button483.TabIndex = 6;
			this.Button483.Text = "Tableau";
			//
			//Label306
			//
			this.Label306.Location = new Point(8, 245);
			this.Label306.Name = "Label306";
			this.Label306.Size = new Size(54, 16);
			this.Label306.TabIndex = 24;
			this.Label306.Text = "";
			//
			//Label307
			//
			this.Label307.Location = new Point(4, 16);
			this.Label307.Name = "Label307";
			this.Label307.Size = new Size(52, 20);
			this.Label307.TabIndex = 0;
			this.Label307.Text = "H pip";
			//
			//GroupBox124
			//
			this.GroupBox124.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.GroupBox124.Controls.Add(this.Label307);
			this.GroupBox124.Controls.Add(this.Label308);
			this.GroupBox124.Controls.Add(this.Label309);
			this.GroupBox124.Controls.Add(this.Label310);
			this.GroupBox124.Controls.Add(this.Label311);
			this.GroupBox124.Controls.Add(this.Label312);
			this.GroupBox124.Controls.Add(this.Label313);
			this.GroupBox124.Controls.Add(this.Label314);
			this.GroupBox124.Controls.Add(this.Label315);
			this.GroupBox124.Controls.Add(this.Label316);
			this.GroupBox124.Controls.Add(this.Button485);
			this.GroupBox124.Controls.Add(this.Button486);
			this.GroupBox124.Controls.Add(this.PictureBox90);
			this.GroupBox124.Controls.Add(this.PictureBox89);
			this.GroupBox124.Controls.Add(this.RadioButton141);
			this.GroupBox124.Controls.Add(this.PictureBox91);
			this.GroupBox124.Controls.Add(this.PictureBox92);
			this.GroupBox124.Controls.Add(this.CheckBox5);
			this.GroupBox124.Controls.Add(this.NumericUpDown19);
			this.GroupBox124.Controls.Add(this.NumericUpDown20);
			this.GroupBox124.Controls.Add(this.NumericUpDown21);
			this.GroupBox124.Controls.Add(this.NumericUpDown22);
			this.GroupBox124.Controls.Add(this.NumericUpDown23);
			this.GroupBox124.Location = new Point(1136, 348);
			this.GroupBox124.Name = "GroupBox124";
			this.GroupBox124.Size = new Size(112, 308);
			this.GroupBox124.TabIndex = 77;
			this.GroupBox124.Text = "Export 3D";
			//
			//Label308
			//
			this.Label308.Location = new Point(58, 16);
			this.Label308.Name = "Label308";
			this.Label308.Size = new Size(52, 20);
			this.Label308.TabIndex = 1;
			this.Label308.Text = "H tot";
			//
			//Label309
			//
			this.Label309.Location = new Point(4, 40);
			this.Label309.Name = "Label309";
			this.Label309.Size = new Size(52, 20);
			this.Label309.TabIndex = 2;
			this.Label309.Text = "L tot";
			//
			//Label310
			//
			this.Label310.Location = new Point(58, 40);
			this.Label310.Name = "Label310";
			this.Label310.Size = new Size(52, 20);
			this.Label310.TabIndex = 3;
			this.Label310.Text = "Puiss.";
			//
			//Label311
			//
			this.Label311.Location = new Point(4, 64);
			this.Label311.Name = "Label311";
			this.Label311.Size = new Size(52, 20);
			this.Label311.TabIndex = 4;
			this.Label311.Text = "Attache";
			//
			//Label312
			//
			this.Label312.Location = new Point(58, 64);
			this.Label312.Name = "Label312";
			this.Label312.Size = new Size(52, 20);
			this.Label312.TabIndex = 5;
			this.Label312.Text = "";
			//
			//Label313
			//
			this.Label313.Location = new Point(4, 88);
			this.Label313.Name = "Label313";
			this.Label313.Size = new Size(52, 20);
			this.Label313.TabIndex = 6;
			this.Label313.Text = "";
			//
			//Label314
			//
			this.Label314.Location = new Point(58, 88);
			this.Label314.Name = "Label314";
			this.Label314.Size = new Size(52, 20);
			this.Label314.TabIndex = 7;
			this.Label314.Text = "";
			//
			//Label315
			//
			this.Label315.Location = new Point(4, 112);
			this.Label315.Name = "Label315";
			this.Label315.Size = new Size(52, 20);
			this.Label315.TabIndex = 8;
			this.Label315.Text = "";
			//
			//Label316
			//
			this.Label316.Location = new Point(58, 112);
			this.Label316.Name = "Label316";
			this.Label316.Size = new Size(52, 20);
			this.Label316.TabIndex = 9;
			this.Label316.Text = "";
			//
			//Button482
			//
			this.Button482.Location = new Point(342, 174);
			this.Button482.Name = "Button482";
			this.Button482.Size = new Size(104, 23);
			this.Button482.TabIndex = 15;
			this.Button482.Text = "Série suivante";
			//
			//Button484
			//
			this.Button484.Location = new Point(91, 20);
			this.Button484.Name = "Button484";
			this.Button484.Size = new Size(79, 23);
			this.Button484.TabIndex = 21;
			this.Button484.Text = "Calepinage";
			//
			//Button485
			//
			this.Button485.Location = new Point(4, 136);
			this.Button485.Name = "Button485";
			this.Button485.Size = new Size(52, 23);
			this.Button485.TabIndex = 10;
			this.Button485.Text = "Calepinage";
			//
			//Button486
			//
			this.Button486.Location = new Point(58, 136);
			this.Button486.Name = "Button486";
			this.Button486.Size = new Size(52, 23);
			this.Button486.TabIndex = 11;
			this.Button486.Text = "Compl.";
			//
			//PictureBox90
			//
			this.PictureBox90.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox90.Location = new Point(4, 160);
			this.PictureBox90.Name = "PictureBox90";
			this.PictureBox90.Size = new Size(52, 20);
			this.PictureBox90.TabIndex = 12;
			//
			//PictureBox89
			//
			this.PictureBox89.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox89.Location = new Point(58, 160);
			this.PictureBox89.Name = "PictureBox89";
			this.PictureBox89.Size = new Size(52, 20);
			this.PictureBox89.TabIndex = 13;
			//
			//RadioButton141
			//
			this.RadioButton141.Location = new Point(4, 184);
			this.RadioButton141.Name = "RadioButton141";
			this.RadioButton141.Size = new Size(52, 20);
			this.RadioButton141.TabIndex = 14;
			this.RadioButton141.Text = "Rose";
			//
			//PictureBox91
			//
			this.PictureBox91.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox91.Location = new Point(58, 184);
			this.PictureBox91.Name = "PictureBox91";
			this.PictureBox91.Size = new Size(52, 20);
			this.PictureBox91.TabIndex = 15;
			//
			//PictureBox92
			//
			this.PictureBox92.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox92.Location = new Point(4, 208);
			this.PictureBox92.Name = "PictureBox92";
			this.PictureBox92.Size = new Size(52, 20);
			this.PictureBox92.TabIndex = 16;
			//
			//Button224
			//
			this.Button224.Location = new Point(308, 8);
			this.Button224.Name = "Button224";
			this.Button224.Size = new Size(223, 23);
			this.Button224.TabIndex = 1;
			this.Button224.Text = "LIGNE à redécouper selon ligne ou";
			//
			//Button225
			//
			this.Button225.Location = new Point(8, 8);
			this.Button225.Name = "Button225";
			this.Button225.Size = new Size(116, 23);
			this.Button225.TabIndex = 0;
			this.Button225.Text = "DEPLACER par clic";
			//
			//Label120
			//
			this.Label120.Location = new Point(60, 89);
			this.Label120.Name = "Label120";
			this.Label120.Size = new Size(54, 16);
			this.Label120.TabIndex = 20;
			this.Label120.Text = "";
			//
			//Label121
			//
			this.Label121.Location = new Point(118, 89);
			this.Label121.Name = "Label121";
			this.Label121.Size = new Size(54, 16);
			this.Label121.TabIndex = 21;
			this.Label121.Text = "";
			//
			//Button228
			//
			this.Button228.Location = new Point(353, 63);
			this.Button228.Name = "Button228";
			this.Button228.Size = new Size(104, 23);
			this.Button228.TabIndex = 6;
			this.Button228.Text = "Copier un plan";
			//
			//Label122
			//
			this.Label122.Location = new Point(461, 63);
			this.Label122.Name = "Label122";
			this.Label122.Size = new Size(158, 16);
			this.Label122.TabIndex = 7;
			this.Label122.Text = "Face orientée au SUD";
			//
			//PictureBox69
			//
			this.PictureBox69.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox69.Location = new Point(623, 63);
			this.PictureBox69.Name = "PictureBox69";
			this.PictureBox69.Size = new Size(48, 48);
			this.PictureBox69.TabIndex = 8;
			//
			//Label123
			//
			this.Label123.Location = new Point(176, 89);
			this.Label123.Name = "Label123";
			this.Label123.Size = new Size(54, 16);
			this.Label123.TabIndex = 22;
			this.Label123.Text = "";
			//
			//GroupBox73
			//
			this.GroupBox73.Controls.Add(this.Button230);
			this.GroupBox73.Controls.Add(this.Button231);
			this.GroupBox73.Controls.Add(this.CheckBox8);
			this.GroupBox73.Controls.Add(this.CheckBox9);
			this.GroupBox73.Controls.Add(this.CheckBox10);
			this.GroupBox73.Controls.Add(this.CheckBox16);
			this.GroupBox73.Controls.Add(this.CheckBox17);
			this.GroupBox73.Controls.Add(this.CheckBox18);
			this.GroupBox73.Controls.Add(this.CheckBox19);
			this.GroupBox73.Controls.Add(this.Button232);
			this.GroupBox73.Controls.Add(this.Button233);
			this.GroupBox73.Location = new Point(8, 142);
			this.GroupBox73.Name = "GroupBox73";
			this.GroupBox73.Size = new Size(328, 129);
			this.GroupBox73.TabIndex = 11;
			this.GroupBox73.Text = "Sélection";
			//
			//Button229
			//
			this.Button229.Location = new Point(340, 142);
			this.Button229.Name = "Button229";
			this.Button229.Size = new Size(64, 23);
			this.Button229.TabIndex = 12;
			this.Button229.Text = "Activer";
			//
			//Button230
			//
			this.Button230.Location = new Point(8, 20);
			this.Button230.Name = "Button230";
			this.Button230.Size = new Size(72, 23);
			this.Button230.TabIndex = 0;
			this.Button230.Text = "Sélection";
			//
			//Label124
			//
			this.Label124.Location = new Point(408, 142);
			this.Label124.Name = "Label124";
			this.Label124.Size = new Size(142, 16);
			this.Label124.TabIndex = 13;
			this.Label124.Text = "Aucune sélection faite";
			//
			//Button231
			//
			this.Button231.Location = new Point(84, 20);
			this.Button231.Name = "Button231";
			this.Button231.Size = new Size(64, 23);
			this.Button231.TabIndex = 1;
			this.Button231.Text = "Plans";
			//
			//CheckBox8
			//
			this.CheckBox8.Location = new Point(152, 20);
			this.CheckBox8.Name = "CheckBox8";
			this.CheckBox8.Size = new Size(82, 20);
			this.CheckBox8.TabIndex = 2;
			this.CheckBox8.Text = "Tôles";
			//
			//CheckBox9
			//
			this.CheckBox9.Location = new Point(238, 20);
			this.CheckBox9.Name = "CheckBox9";
			this.CheckBox9.Size = new Size(88, 20);
			this.CheckBox9.TabIndex = 3;
			this.CheckBox9.Text = "Bords tôles";
			//
			//CheckBox10
			//
			this.CheckBox10.Location = new Point(8, 47);
			this.CheckBox10.Name = "CheckBox10";
			this.CheckBox10.Size = new Size(89, 20);
			this.CheckBox10.TabIndex = 4;
			this.CheckBox10.Text = "Contour";
			//
			//CheckBox16
			//
			this.CheckBox16.Location = new Point(101, 47);
			this.CheckBox16.Name = "CheckBox16";
			this.CheckBox16.Size = new Size(89, 20);
			this.CheckBox16.TabIndex = 5;
			this.CheckBox16.Text = "Ouvertures";
			//
			//CheckBox17
			//
			this.CheckBox17.Location = new Point(194, 47);
			this.CheckBox17.Name = "CheckBox17";
			this.CheckBox17.Size = new Size(100, 20);
			this.CheckBox17.TabIndex = 6;
			this.CheckBox17.Text = "Contour ouv.";
			//
			//CheckBox18
			//
			this.CheckBox18.Location = new Point(8, 71);
			this.CheckBox18.Name = "CheckBox18";
			this.CheckBox18.Size = new Size(89, 20);
			this.CheckBox18.TabIndex = 7;
			this.CheckBox18.Text = "Cotes";
			//
			//CheckBox19
			//
			this.CheckBox19.Location = new Point(101, 71);
			this.CheckBox19.Name = "CheckBox19";
			this.CheckBox19.Size = new Size(89, 20);
			this.CheckBox19.TabIndex = 8;
			this.CheckBox19.Text = "Contour plan";
			//
			//Button232
			//
			this.Button232.Location = new Point(194, 71);
			this.Button232.Name = "Button232";
			this.Button232.Size = new Size(72, 23);
			this.Button232.TabIndex = 9;
			this.Button232.Text = "Capturer";
			//
			//Button233
			//
			this.Button233.Location = new Point(8, 98);
			this.Button233.Name = "Button233";
			this.Button233.Size = new Size(72, 23);
			this.Button233.TabIndex = 10;
			this.Button233.Text = "Rappeler";
			//
			//Panel33
			//
			this.Panel33.Controls.Add(this.NumericUpDown53);
			this.Panel33.Controls.Add(this.NumericUpDown54);
			this.Panel33.Controls.Add(this.Label125);
			this.Panel33.Controls.Add(this.Label126);
			this.Panel33.Controls.Add(this.Label127);
			this.Panel33.Controls.Add(this.Label128);
			this.Panel33.Controls.Add(this.CheckBox20);
			this.Panel33.Controls.Add(this.NumericUpDown55);
			this.Panel33.Controls.Add(this.Label129);
			this.Panel33.Controls.Add(this.Button234);
			this.Panel33.Controls.Add(this.Label130);
			this.Panel34.Controls.Add(this.Button235);
			this.Panel34.Controls.Add(this.Button236);
			this.Panel33.Controls.Add(this.GroupBox58);
			this.Panel33.Controls.Add(this.GroupBox60);
			this.Panel33.Controls.Add(this.GroupBox62);
			this.Panel33.BorderStyle = BorderStyle.FixedSingle;
			this.Panel33.Location = new Point(104, 64);
			this.Panel33.Name = "Panel33";
			this.Panel33.Size = new Size(647, 163);
			this.Panel33.TabIndex = 78;
			this.Panel33.Visible = false;
			//
			//NumericUpDown53
			//
			this.NumericUpDown53.DecimalPlaces = 2;
			this.NumericUpDown53.Location = new Point(8, 8);
			this.NumericUpDown53.Maximum = 1000000000;
			this.NumericUpDown53.Minimum = -1000000000;
			this.NumericUpDown53.Name = "NumericUpDown53";
			this.NumericUpDown53.Size = new Size(80, 20);
			this.NumericUpDown53.TabIndex = 0;
			//
			//NumericUpDown54
			//
			this.NumericUpDown54.DecimalPlaces = 2;
			this.NumericUpDown54.Location = new Point(92, 8);
			this.NumericUpDown54.Maximum = 1000000000;
			this.NumericUpDown54.Minimum = -1000000000;
			this.NumericUpDown54.Name = "NumericUpDown54";
			this.NumericUpDown54.Size = new Size(80, 20);
			this.NumericUpDown54.TabIndex = 1;
			//
			//Label125
			//
			this.Label125.Location = new Point(176, 8);
			this.Label125.Name = "Label125";
			this.Label125.Size = new Size(56, 16);
			this.Label125.TabIndex = 2;
			this.Label125.Text = "Recouvr.";
			//
			//Label126
			//
			this.Label126.Location = new Point(234, 8);
			this.Label126.Name = "Label126";
			this.Label126.Size = new Size(54, 16);
			this.Label126.TabIndex = 3;
			this.Label126.Text = "";
			//
			//Label127
			//
			this.Label127.Location = new Point(292, 8);
			this.Label127.Name = "Label127";
			this.Label127.Size = new Size(54, 16);
			this.Label127.TabIndex = 4;
			this.Label127.Text = "";
			//
			//Label128
			//
			this.Label128.Location = new Point(350, 8);
			this.Label128.Name = "Label128";
			this.Label128.Size = new Size(54, 16);
			this.Label128.TabIndex = 5;
			this.Label128.Text = "";
			//
			//CheckBox20
			//
			this.CheckBox20.Location = new Point(408, 8);
			this.CheckBox20.Name = "CheckBox20";
			this.CheckBox20.Size = new Size(89, 20);
			this.CheckBox20.TabIndex = 6;
			this.CheckBox20.Text = "Alterné";
			//
			//NumericUpDown55
			//
			this.NumericUpDown55.DecimalPlaces = 2;
			this.NumericUpDown55.Location = new Point(501, 8);
			this.NumericUpDown55.Maximum = 1000000000;
			this.NumericUpDown55.Minimum = -1000000000;
			this.NumericUpDown55.Name = "NumericUpDown55";
			this.NumericUpDown55.Size = new Size(80, 20);
			this.NumericUpDown55.TabIndex = 7;
			//
			//Label129
			//
			this.Label129.Location = new Point(585, 8);
			this.Label129.Name = "Label129";
			this.Label129.Size = new Size(54, 16);
			this.Label129.TabIndex = 8;
			this.Label129.Text = "Jeu";
			//
			//Button234
			//
			this.Button234.Location = new Point(8, 32);
			this.Button234.Name = "Button234";
			this.Button234.Size = new Size(79, 23);
			this.Button234.TabIndex = 9;
			this.Button234.Text = "Calepinage";
			//
			//RadioButton66
			//
			this.RadioButton66.Location = new Point(230, 44);
			this.RadioButton66.Name = "RadioButton66";
			this.RadioButton66.Size = new Size(120, 20);
			this.RadioButton66.TabIndex = 5;
			this.RadioButton66.Text = "Copie autre plan";
			//
			//Label130
			//
			this.Label130.Location = new Point(202, 32);
			this.Label130.Name = "Label130";
			this.Label130.Size = new Size(54, 16);
			this.Label130.TabIndex = 11;
			this.Label130.Text = "";
			//
			//Button235
			//
			this.Button235.Location = new Point(8, 40);
			this.Button235.Name = "Button235";
			this.Button235.Size = new Size(72, 23);
			this.Button235.TabIndex = 12;
			this.Button235.Text = "Lire le DXF";
			//
			//Button236
			//
			this.Button236.Location = new Point(84, 40);
			this.Button236.Name = "Button236";
			this.Button236.Size = new Size(72, 23);
			this.Button236.TabIndex = 13;
			this.Button236.Text = "Abandon";
			//
			//GroupBox58
			//
			this.Panel34.Controls.Add(this.RadioButton68);
			this.GroupBox58.Location = new Point(412, 32);
			this.GroupBox58.Name = "GroupBox58";
			this.GroupBox58.Size = new Size(123, 48);
			this.GroupBox58.TabIndex = 14;
			this.GroupBox58.Text = "";
			//
			//RadioButton68
			//
			this.RadioButton68.Location = new Point(160, 36);
			this.RadioButton68.Name = "RadioButton68";
			this.RadioButton68.Size = new Size(107, 20);
			this.RadioButton68.TabIndex = 0;
			this.RadioButton68.Text = "Élévation";
			//
			//GroupBox60
			//
			this.GroupBox60.Controls.Add(this.Label131);
			this.GroupBox60.Controls.Add(this.Label132);
			this.GroupBox60.Controls.Add(this.Label133);
			this.GroupBox60.Controls.Add(this.Label134);
			this.GroupBox60.Controls.Add(this.Label136);
			this.GroupBoxTekla.Controls.Add(this.Button239);
			this.GroupBox60.Location = new Point(8, 84);
			this.GroupBox60.Name = "GroupBox60";
			this.GroupBox60.Size = new Size(302, 71);
			this.GroupBox60.TabIndex = 15;
			this.GroupBox60.Text = "";
			//
			//Label131
			//
			this.Label131.Location = new Point(8, 20);
			this.Label131.Name = "Label131";
			this.Label131.Size = new Size(54, 16);
			this.Label131.TabIndex = 0;
			this.Label131.Text = "";
			//
			//Label132
			//
			this.Label132.Location = new Point(66, 20);
			this.Label132.Name = "Label132";
			this.Label132.Size = new Size(54, 16);
			this.Label132.TabIndex = 1;
			this.Label132.Text = "";
			//
			//Label133
			//
			this.Label133.Location = new Point(124, 20);
			this.Label133.Name = "Label133";
			this.Label133.Size = new Size(54, 16);
			this.Label133.TabIndex = 2;
			this.Label133.Text = "";
			//
			//Label134
			//
			this.Label134.Location = new Point(182, 20);
			this.Label134.Name = "Label134";
			this.Label134.Size = new Size(54, 16);
			this.Label134.TabIndex = 3;
			this.Label134.Text = "";
			//
			//Label136
			//
			this.Label136.Location = new Point(240, 20);
			this.Label136.Name = "Label136";
			this.Label136.Size = new Size(54, 16);
			this.Label136.TabIndex = 4;
			this.Label136.Text = "";
			//
			//Button239
			//
			this.Button239.Location = new Point(8, 18);
			this.Button239.Name = "Button239";
			this.Button239.Size = new Size(72, 23);
			this.Button239.TabIndex = 5;
			this.Button239.Text = "TEKLA 3D";
			//
			//GroupBox62
			//
			this.GroupBox62.Controls.Add(this.Label137);
			this.GroupBox62.Location = new Point(314, 84);
			this.GroupBox62.Name = "GroupBox62";
			this.GroupBox62.Size = new Size(70, 44);
			this.GroupBox62.TabIndex = 16;
			this.GroupBox62.Text = "";
			//
			//Label137
			//
			this.Label137.Location = new Point(8, 20);
			this.Label137.Name = "Label137";
			this.Label137.Size = new Size(54, 16);
			this.Label137.TabIndex = 0;
			this.Label137.Text = "";
			//
			//Label138
			//
			this.Label138.Location = new Point(234, 89);
			this.Label138.Name = "Label138";
			this.Label138.Size = new Size(54, 16);
			this.Label138.TabIndex = 23;
			this.Label138.Text = "";
			//
			//Label139
			//
			this.Label139.Location = new Point(292, 89);
			this.Label139.Name = "Label139";
			this.Label139.Size = new Size(54, 16);
			this.Label139.TabIndex = 24;
			this.Label139.Text = "";
			//
			//Label140
			//
			this.Label140.Location = new Point(321, 8);
			this.Label140.Name = "Label140";
			this.Label140.Size = new Size(54, 16);
			this.Label140.TabIndex = 1;
			this.Label140.Text = "";
			//
			//Button240
			//
			this.Button240.Location = new Point(128, 8);
			this.Button240.Name = "Button240";
			this.Button240.Size = new Size(72, 23);
			this.Button240.TabIndex = 1;
			this.Button240.Text = "Couleur";
			//
			//Button241
			//
			this.Button241.Location = new Point(204, 8);
			this.Button241.Name = "Button241";
			this.Button241.Size = new Size(72, 23);
			this.Button241.TabIndex = 2;
			this.Button241.Text = "Coul. extr.";
			//
			//Button242
			//
			this.Button242.Location = new Point(280, 8);
			this.Button242.Name = "Button242";
			this.Button242.Size = new Size(72, 23);
			this.Button242.TabIndex = 3;
			this.Button242.Text = "QUITTER";
			//
			//GroupBox63
			//
			this.GroupBox63.Controls.Add(this.Label141);
			this.GroupBox63.Controls.Add(this.Label142);
			this.GroupBox63.Location = new Point(379, 8);
			this.GroupBox63.Name = "GroupBox63";
			this.GroupBox63.Size = new Size(234, 44);
			this.GroupBox63.TabIndex = 2;
			this.GroupBox63.Text = "Dimensions du profil";
			//
			//Label141
			//
			this.Label141.Location = new Point(8, 20);
			this.Label141.Name = "Label141";
			this.Label141.Size = new Size(54, 16);
			this.Label141.TabIndex = 0;
			this.Label141.Text = "";
			//
			//Label142
			//
			this.Label142.Location = new Point(66, 20);
			this.Label142.Name = "Label142";
			this.Label142.Size = new Size(160, 16);
			this.Label142.TabIndex = 1;
			//
			//GroupBox64
			//
			this.GroupBox64.Controls.Add(this.Label143);
			this.GroupBox64.Location = new Point(617, 8);
			this.GroupBox64.Name = "GroupBox64";
			this.GroupBox64.Size = new Size(70, 44);
			this.GroupBox64.TabIndex = 3;
			this.GroupBox64.Text = "";
			//
			//Label143
			//
			this.Label143.Location = new Point(8, 20);
			this.Label143.Name = "Label143";
			this.Label143.Size = new Size(54, 16);
			this.Label143.TabIndex = 0;
			this.Label143.Text = "";
			//
			//GroupBox65
			//
			this.GroupBox65.Controls.Add(this.Label144);
			this.GroupBox65.Controls.Add(this.Label145);
			this.GroupBox65.Controls.Add(this.CheckBox25);
			this.GroupBox65.Controls.Add(this.CheckBox26);
			this.GroupBox65.Controls.Add(this.Button244);
			this.GroupBox65.Controls.Add(this.Button245);
			this.GroupBox65.Location = new Point(8, 84);
			this.GroupBox65.Name = "GroupBox65";
			this.GroupBox65.Size = new Size(320, 75);
			this.GroupBox65.TabIndex = 4;
			this.GroupBox65.Text = "Perspective";
			//
			//Label144
			//
			this.Label144.Location = new Point(8, 20);
			this.Label144.Name = "Label144";
			this.Label144.Size = new Size(54, 16);
			this.Label144.TabIndex = 0;
			this.Label144.Text = "";
			//
			//Label145
			//
			this.Label145.Location = new Point(66, 20);
			this.Label145.Name = "Label145";
			this.Label145.Size = new Size(54, 16);
			this.Label145.TabIndex = 1;
			this.Label145.Text = "";
			//
			//CheckBox24
			//
			this.CheckBox24.Location = new Point(339, 35);
			this.CheckBox24.Name = "CheckBox24";
			this.CheckBox24.Size = new Size(82, 20);
			this.CheckBox24.TabIndex = 7;
			this.CheckBox24.Text = "Tri en 3D";
			//
			//CheckBox25
			//
			this.CheckBox25.Location = new Point(124, 20);
			this.CheckBox25.Name = "CheckBox25";
			this.CheckBox25.Size = new Size(89, 20);
			this.CheckBox25.TabIndex = 2;
			this.CheckBox25.Text = "Fond blanc";
			//
			//CheckBox26
			//
			this.CheckBox26.Location = new Point(217, 20);
			this.CheckBox26.Name = "CheckBox26";
			this.CheckBox26.Size = new Size(95, 20);
			this.CheckBox26.TabIndex = 3;
			this.CheckBox26.Text = "Polygones";
			//
			//Button244
			//
			this.Button244.Location = new Point(8, 44);
			this.Button244.Name = "Button244";
			this.Button244.Size = new Size(72, 23);
			this.Button244.TabIndex = 4;
			this.Button244.Text = "Parallèle";
			//
			//Button245
			//
			this.Button245.Location = new Point(84, 44);
			this.Button245.Name = "Button245";
			this.Button245.Size = new Size(72, 23);
			this.Button245.TabIndex = 5;
			this.Button245.Text = "Conique";
			//
			//GroupBox75
			//
			this.GroupBox75.Controls.Add(this.NumericUpDown67);
			this.GroupBox75.Controls.Add(this.NumericUpDown68);
			this.GroupBox75.Controls.Add(this.NumericUpDown69);
			this.GroupBox75.Controls.Add(this.NumericUpDown70);
			this.GroupBox75.Controls.Add(this.Label146);
			this.GroupBox75.Controls.Add(this.Label147);
			this.GroupBox75.Controls.Add(this.Label148);
			this.GroupBox75.Controls.Add(this.Label149);
			this.GroupBox75.Controls.Add(this.Label150);
			this.GroupBox75.Controls.Add(this.CheckBox27);
			this.GroupBox75.Controls.Add(this.Label151);
			this.Panel35.Controls.Add(this.Button247);
			this.Panel35.Controls.Add(this.Button248);
			this.GroupBox75.Location = new Point(332, 84);
			this.GroupBox75.Name = "GroupBox75";
			this.GroupBox75.Size = new Size(328, 126);
			this.GroupBox75.TabIndex = 5;
			this.GroupBox75.Text = "Position de l'oeil";
			//
			//NumericUpDown67
			//
			this.NumericUpDown67.Location = new Point(8, 20);
			this.NumericUpDown67.Maximum = 1000000000;
			this.NumericUpDown67.Minimum = -1000000000;
			this.NumericUpDown67.Name = "NumericUpDown67";
			this.NumericUpDown67.Size = new Size(80, 20);
			this.NumericUpDown67.TabIndex = 0;
			//
			//NumericUpDown68
			//
			this.NumericUpDown68.Location = new Point(92, 20);
			this.NumericUpDown68.Maximum = 1000000000;
			this.NumericUpDown68.Minimum = -1000000000;
			this.NumericUpDown68.Name = "NumericUpDown68";
			this.NumericUpDown68.Size = new Size(80, 20);
			this.NumericUpDown68.TabIndex = 1;
			//
			//NumericUpDown69
			//
			this.NumericUpDown69.Location = new Point(176, 20);
			this.NumericUpDown69.Maximum = 1000000000;
			this.NumericUpDown69.Minimum = -1000000000;
			this.NumericUpDown69.Name = "NumericUpDown69";
			this.NumericUpDown69.Size = new Size(80, 20);
			this.NumericUpDown69.TabIndex = 2;
			//
			//NumericUpDown70
			//
			this.NumericUpDown70.Location = new Point(8, 44);
			this.NumericUpDown70.Maximum = 1000000000;
			this.NumericUpDown70.Minimum = -1000000000;
			this.NumericUpDown70.Name = "NumericUpDown70";
			this.NumericUpDown70.Size = new Size(80, 20);
			this.NumericUpDown70.TabIndex = 3;
			//
			//Label146
			//
			this.Label146.Location = new Point(92, 44);
			this.Label146.Name = "Label146";
			this.Label146.Size = new Size(56, 16);
			this.Label146.TabIndex = 4;
			this.Label146.Text = "Rotation";
			//
			//Label147
			//
			this.Label147.Location = new Point(150, 44);
			this.Label147.Name = "Label147";
			this.Label147.Size = new Size(170, 16);
			this.Label147.TabIndex = 5;
			this.Label147.Text = "Dist. / Haut. / Angle";
			//
			//Label148
			//
			this.Label148.Location = new Point(208, 44);
			this.Label148.Name = "Label148";
			this.Label148.Size = new Size(54, 16);
			this.Label148.TabIndex = 6;
			this.Label148.Text = "";
			this.Label148.Visible = false;
			//
			//Label149
			//
			this.Label149.Location = new Point(266, 44);
			this.Label149.Name = "Label149";
			this.Label149.Size = new Size(54, 16);
			this.Label149.TabIndex = 7;
			this.Label149.Text = "";
			this.Label149.Visible = false;
			//
			//Label150
			//
			this.Label150.Location = new Point(8, 68);
			this.Label150.Name = "Label150";
			this.Label150.Size = new Size(54, 16);
			this.Label150.TabIndex = 8;
			this.Label150.Text = "";
			//
			//Button246
			//
			this.Button246.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.Button246.Location = new Point(1136, 253);
			this.Button246.Name = "Button246";
			this.Button246.Size = new Size(112, 23);
			this.Button246.TabIndex = 79;
			this.Button246.Text = "Liste des barres";
			//
			//CheckBox27
			//
			this.CheckBox27.Location = new Point(66, 68);
			this.CheckBox27.Name = "CheckBox27";
			this.CheckBox27.Size = new Size(89, 20);
			this.CheckBox27.TabIndex = 9;
			this.CheckBox27.Text = "CheckBox27";
			this.CheckBox27.Visible = false;
			//
			//Label151
			//
			this.Label151.Location = new Point(159, 68);
			this.Label151.Name = "Label151";
			this.Label151.Size = new Size(54, 16);
			this.Label151.TabIndex = 10;
			this.Label151.Text = "";
			//
			//Button247
			//
			this.Button247.Location = new Point(217, 90);
			this.Button247.Name = "Button247";
			this.Button247.Size = new Size(72, 23);
			this.Button247.TabIndex = 11;
			this.Button247.Text = "Retour";
			//
			//Button248
			//
			this.Button248.Location = new Point(141, 90);
			this.Button248.Name = "Button248";
			this.Button248.Size = new Size(72, 23);
			this.Button248.TabIndex = 12;
			this.Button248.Text = "Imprimer";
			//
			//GroupBox76
			//
			this.GroupBox76.Controls.Add(this.PictureBox58);
			this.GroupBox76.Controls.Add(this.PictureBox70);
			this.GroupBox76.Controls.Add(this.PictureBox71);
			this.GroupBox76.Controls.Add(this.PictureBox72);
			this.GroupBox76.Controls.Add(this.PictureBox73);
			this.GroupBox76.Controls.Add(this.PictureBox74);
			this.GroupBox76.Controls.Add(this.PictureBox75);
			this.GroupBox76.Controls.Add(this.PictureBox76);
			this.GroupBox76.Controls.Add(this.PictureBox77);
			this.GroupBox76.Controls.Add(this.PictureBox78);
			this.GroupBox76.Controls.Add(this.PictureBox79);
			this.GroupBox76.Controls.Add(this.PictureBox80);
			this.GroupBox76.Location = new Point(8, 214);
			this.GroupBox76.Name = "GroupBox76";
			this.GroupBox76.Size = new Size(324, 128);
			this.GroupBox76.TabIndex = 6;
			this.GroupBox76.Text = "";
			//
			//PictureBox58
			//
			this.PictureBox58.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox58.Location = new Point(8, 20);
			this.PictureBox58.Name = "PictureBox58";
			this.PictureBox58.Size = new Size(48, 48);
			this.PictureBox58.TabIndex = 0;
			//
			//PictureBox70
			//
			this.PictureBox70.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox70.Location = new Point(60, 20);
			this.PictureBox70.Name = "PictureBox70";
			this.PictureBox70.Size = new Size(48, 48);
			this.PictureBox70.TabIndex = 1;
			//
			//PictureBox71
			//
			this.PictureBox71.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox71.Location = new Point(112, 20);
			this.PictureBox71.Name = "PictureBox71";
			this.PictureBox71.Size = new Size(48, 48);
			this.PictureBox71.TabIndex = 2;
			//
			//PictureBox72
			//
			this.PictureBox72.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox72.Location = new Point(164, 20);
			this.PictureBox72.Name = "PictureBox72";
			this.PictureBox72.Size = new Size(48, 48);
			this.PictureBox72.TabIndex = 3;
			//
			//PictureBox73
			//
			this.PictureBox73.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox73.Location = new Point(216, 20);
			this.PictureBox73.Name = "PictureBox73";
			this.PictureBox73.Size = new Size(48, 48);
			this.PictureBox73.TabIndex = 4;
			//
			//PictureBox74
			//
			this.PictureBox74.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox74.Location = new Point(268, 20);
			this.PictureBox74.Name = "PictureBox74";
			this.PictureBox74.Size = new Size(48, 48);
			this.PictureBox74.TabIndex = 5;
			//
			//PictureBox75
			//
			this.PictureBox75.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox75.Location = new Point(8, 72);
			this.PictureBox75.Name = "PictureBox75";
			this.PictureBox75.Size = new Size(48, 48);
			this.PictureBox75.TabIndex = 6;
			//
			//PictureBox76
			//
			this.PictureBox76.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox76.Location = new Point(60, 72);
			this.PictureBox76.Name = "PictureBox76";
			this.PictureBox76.Size = new Size(48, 48);
			this.PictureBox76.TabIndex = 7;
			//
			//PictureBox77
			//
			this.PictureBox77.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox77.Location = new Point(112, 72);
			this.PictureBox77.Name = "PictureBox77";
			this.PictureBox77.Size = new Size(48, 48);
			this.PictureBox77.TabIndex = 8;
			//
			//PictureBox78
			//
			this.PictureBox78.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox78.Location = new Point(164, 72);
			this.PictureBox78.Name = "PictureBox78";
			this.PictureBox78.Size = new Size(48, 48);
			this.PictureBox78.TabIndex = 9;
			//
			//PictureBox79
			//
			this.PictureBox79.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox79.Location = new Point(216, 72);
			this.PictureBox79.Name = "PictureBox79";
			this.PictureBox79.Size = new Size(48, 48);
			this.PictureBox79.TabIndex = 10;
			//
			//PictureBox80
			//
			this.PictureBox80.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox80.Location = new Point(268, 72);
			this.PictureBox80.Name = "PictureBox80";
			this.PictureBox80.Size = new Size(48, 48);
			this.PictureBox80.TabIndex = 11;
			//
			//RadioButton23
			//
			this.RadioButton23.Location = new Point(6, 15);
			this.RadioButton23.Name = "RadioButton23";
			this.RadioButton23.Size = new Size(70, 20);
			this.RadioButton23.TabIndex = 7;
			this.RadioButton23.Text = "Dégradé";
			//
			//Label39
			//
			this.Label39.Location = new Point(350, 89);
			this.Label39.Name = "Label39";
			this.Label39.Size = new Size(48, 16);
			this.Label39.TabIndex = 25;
			this.Label39.Text = "Taille";
			//
			//GroupBox29
			//
			this.GroupBox29.Controls.Add(this.RadioButton24);
			this.GroupBox29.Controls.Add(this.RadioButton25);
			this.GroupBox29.Location = new Point(4, 2);
			this.GroupBox29.Name = "GroupBox29";
			this.GroupBox29.Size = new Size(216, 38);
			this.GroupBox29.TabIndex = 24;
			this.GroupBox29.Text = "Paramètres secondaires";
			this.GroupBox29.Visible = false;
			//
			//Label40
			//
			this.Label40.Location = new Point(168, 44);
			this.Label40.Name = "Label40";
			this.Label40.Size = new Size(48, 16);
			this.Label40.TabIndex = 2;
			this.Label40.Text = "";
			//
			//GroupBox30
			//
			this.GroupBox30.Controls.Add(this.Label41);
			this.GroupBox30.Controls.Add(this.Label42);
			this.GroupBox30.Controls.Add(this.Label43);
			this.GroupBox30.Controls.Add(this.Label44);
			this.GroupBox30.Location = new Point(232, 132);
			this.GroupBox30.Name = "GroupBox30";
			this.GroupBox30.Size = new Size(220, 44);
			this.GroupBox30.TabIndex = 25;
			this.GroupBox30.Text = "";
			//
			//Label41
			//
			this.Label41.Location = new Point(8, 20);
			this.Label41.Name = "Label41";
			this.Label41.Size = new Size(48, 16);
			this.Label41.TabIndex = 0;
			this.Label41.Text = "";
			//
			//Label42
			//
			this.Label42.Location = new Point(60, 20);
			this.Label42.Name = "Label42";
			this.Label42.Size = new Size(48, 16);
			this.Label42.TabIndex = 1;
			this.Label42.Text = "";
			//
			//Label43
			//
			this.Label43.Location = new Point(112, 20);
			this.Label43.Name = "Label43";
			this.Label43.Size = new Size(48, 16);
			this.Label43.TabIndex = 2;
			this.Label43.Text = "";
			//
			//Label44
			//
			this.Label44.Location = new Point(164, 20);
			this.Label44.Name = "Label44";
			this.Label44.Size = new Size(48, 16);
			this.Label44.TabIndex = 3;
			this.Label44.Text = "";
			//
			//GroupBox31
			//
			this.GroupBox31.Controls.Add(this.Label45);
			this.GroupBox31.Controls.Add(this.Label46);
			this.GroupBox31.Controls.Add(this.Label47);
			this.GroupBox31.Location = new Point(528, 132);
			this.GroupBox31.Name = "GroupBox31";
			this.GroupBox31.Size = new Size(168, 44);
			this.GroupBox31.TabIndex = 26;
			this.GroupBox31.Text = "";
			//
			//Label45
			//
			this.Label45.Location = new Point(8, 20);
			this.Label45.Name = "Label45";
			this.Label45.Size = new Size(48, 16);
			this.Label45.TabIndex = 0;
			this.Label45.Text = "";
			//
			//Label46
			//
			this.Label46.Location = new Point(60, 20);
			this.Label46.Name = "Label46";
			this.Label46.Size = new Size(48, 16);
			this.Label46.TabIndex = 1;
			this.Label46.Text = "";
			//
			//Label47
			//
			this.Label47.Location = new Point(112, 20);
			this.Label47.Name = "Label47";
			this.Label47.Size = new Size(48, 16);
			this.Label47.TabIndex = 2;
			this.Label47.Text = "";
			//
			//GroupBox32
			//
			this.GroupBox32.Controls.Add(this.Label48);
			this.GroupBox32.Location = new Point(456, 132);
			this.GroupBox32.Name = "GroupBox32";
			this.GroupBox32.Size = new Size(68, 44);
			this.GroupBox32.TabIndex = 27;
			this.GroupBox32.Text = "";
			//
			//Label48
			//
			this.Label48.Location = new Point(8, 20);
			this.Label48.Name = "Label48";
			this.Label48.Size = new Size(48, 16);
			this.Label48.TabIndex = 0;
			this.Label48.Text = "";
			//
			//GroupBox33
			//
			this.GroupBox33.Controls.Add(this.Button137);
			this.GroupBox33.Controls.Add(this.Button138);
			this.GroupBox33.Controls.Add(this.Button139);
			this.GroupBox33.Controls.Add(this.Button136);
			this.GroupBox33.Location = new Point(252, 259);
			this.GroupBox33.Name = "GroupBox33";
			this.GroupBox33.Size = new Size(297, 78);
			this.GroupBox33.TabIndex = 28;
			this.GroupBox33.Text = "Objet 3D";
			//
			//Button137
			//
			this.Button137.Location = new Point(8, 20);
			this.Button137.Name = "Button137";
			this.Button137.Size = new Size(72, 23);
			this.Button137.TabIndex = 0;
			this.Button137.Text = "Remise à 0";
			//
			//Button138
			//
			this.Button138.Location = new Point(84, 20);
			this.Button138.Name = "Button138";
			this.Button138.Size = new Size(79, 23);
			this.Button138.TabIndex = 1;
			this.Button138.Text = "Paramètres";
			//
			//Button139
			//
			this.Button139.Location = new Point(8, 47);
			this.Button139.Name = "Button139";
			this.Button139.Size = new Size(205, 23);
			this.Button139.TabIndex = 2;
			this.Button139.Text = "POINT DE POSITION de l'OBJET3D";
			//
			//Button136
			//
			this.Button136.Location = new Point(217, 47);
			this.Button136.Name = "Button136";
			this.Button136.Size = new Size(72, 23);
			this.Button136.TabIndex = 3;
			this.Button136.Text = "Taille";
			//
			//GroupBox34
			//
			this.GroupBox34.Location = new Point(553, 259);
			this.GroupBox34.Name = "GroupBox34";
			this.GroupBox34.Size = new Size(68, 28);
			this.GroupBox34.TabIndex = 29;
			this.GroupBox34.Text = "";
			//
			//GroupBox35
			//
			this.GroupBox35.Location = new Point(625, 259);
			this.GroupBox35.Name = "GroupBox35";
			this.GroupBox35.Size = new Size(68, 28);
			this.GroupBox35.TabIndex = 30;
			this.GroupBox35.Text = "";
			//
			//Button488
			//
			this.Button488.Location = new Point(8, 343);
			this.Button488.Name = "Button488";
			this.Button488.Size = new Size(72, 23);
			this.Button488.TabIndex = 33;
			this.Button488.Text = "Profils";
			//
			//CheckBox61
			//
			this.CheckBox61.Location = new Point(284, 458);
			this.CheckBox61.Name = "CheckBox61";
			this.CheckBox61.Size = new Size(125, 20);
			this.CheckBox61.TabIndex = 32;
			this.CheckBox61.Text = "Décaler n° barres";
			//
			//Panel61
			//
			this.Panel61.Controls.Add(this.Button489);
			this.Panel61.Controls.Add(this.GroupBox130);
			this.Panel61.BorderStyle = BorderStyle.FixedSingle;
			this.Panel61.Location = new Point(104, 64);
			this.Panel61.Name = "Panel61";
			this.Panel61.Size = new Size(658, 145);
			this.Panel61.TabIndex = 80;
			this.Panel61.Visible = false;
			//
			//Button489
			//
			this.Button489.Location = new Point(8, 8);
			this.Button489.Name = "Button489";
			this.Button489.Size = new Size(72, 23);
			this.Button489.TabIndex = 0;
			this.Button489.Text = "OK";
			//
			//GroupBox130
			//
			this.GroupBox130.Controls.Add(this.RadioButton163);
			this.GroupBox130.Controls.Add(this.RadioButton162);
			this.GroupBox130.Controls.Add(this.RadioButton161);
			this.GroupBox130.Controls.Add(this.RadioButton160);
			this.GroupBox130.Controls.Add(this.Label328);
			this.GroupBox130.Controls.Add(this.Label329);
			this.GroupBox130.Controls.Add(this.Button490);
			this.GroupBox130.Controls.Add(this.RadioButton167);
			this.GroupBox130.Controls.Add(this.Button491);
			this.GroupBox130.Controls.Add(this.CheckBox62);
			this.GroupBox130.Controls.Add(this.CheckBox63);
			this.GroupBox130.Controls.Add(this.Label331);
			this.GroupBox130.Controls.Add(this.Label330);
			this.GroupBox130.Controls.Add(this.Label292);
			this.GroupBox130.Controls.Add(this.Label290);
			this.GroupBox130.Controls.Add(this.Label332);
			this.Panel1.Controls.Add(this.Button456);
			this.GroupBox130.Location = new Point(8, 35);
			this.GroupBox130.Name = "GroupBox130";
			this.GroupBox130.Size = new Size(642, 102);
			this.GroupBox130.TabIndex = 1;
			this.GroupBox130.Text = "Chargement Eurocode";
			//
			//RadioButton163
			//
			this.RadioButton163.Location = new Point(8, 20);
			this.RadioButton163.Name = "RadioButton163";
			this.RadioButton163.Size = new Size(114, 20);
			this.RadioButton163.TabIndex = 0;
			this.RadioButton163.Text = "Séisme manuel";
			//
			//RadioButton162
			//
			this.RadioButton162.Location = new Point(126, 20);
			this.RadioButton162.Name = "RadioButton162";
			this.RadioButton162.Size = new Size(114, 20);
			this.RadioButton162.TabIndex = 1;
			this.RadioButton162.Text = "Sans climat";
			//
			//RadioButton161
			//
			this.RadioButton161.Location = new Point(244, 20);
			this.RadioButton161.Name = "RadioButton161";
			this.RadioButton161.Size = new Size(114, 20);
			this.RadioButton161.TabIndex = 2;
			this.RadioButton161.Text = "Sismique";
			//
			//RadioButton160
			//
			this.RadioButton160.Location = new Point(362, 20);
			this.RadioButton160.Name = "RadioButton160";
			this.RadioButton160.Size = new Size(114, 20);
			this.RadioButton160.TabIndex = 3;
			this.RadioButton160.Text = "Neige et vent";
			//
			//Label328
			//
			this.Label328.Location = new Point(480, 20);
			this.Label328.Name = "Label328";
			this.Label328.Size = new Size(54, 16);
			this.Label328.TabIndex = 4;
			this.Label328.Text = "";
			//
			//Label329
			//
			this.Label329.Location = new Point(538, 20);
			this.Label329.Name = "Label329";
			this.Label329.Size = new Size(54, 16);
			this.Label329.TabIndex = 5;
			this.Label329.Text = "";
			//
			//Button490
			//
			this.Button490.Location = new Point(8, 44);
			this.Button490.Name = "Button490";
			this.Button490.Size = new Size(104, 23);
			this.Button490.TabIndex = 6;
			this.Button490.Text = "Retour";
			//
			//RadioButton167
			//
			this.RadioButton167.Location = new Point(116, 44);
			this.RadioButton167.Name = "RadioButton167";
			this.RadioButton167.Size = new Size(114, 20);
			this.RadioButton167.TabIndex = 7;
			this.RadioButton167.Text = "RadioButton167";
			this.RadioButton167.Visible = false;
			//
			//Button491
			//
			this.Button491.Location = new Point(234, 44);
			this.Button491.Name = "Button491";
			this.Button491.Size = new Size(129, 23);
			this.Button491.TabIndex = 8;
			this.Button491.Text = "Aide ductilité";
			//
			//Button492
			//
			this.Button492.Location = new Point(589, 37);
			this.Button492.Name = "Button492";
			this.Button492.Size = new Size(85, 23);
			this.Button492.TabIndex = 9;
			this.Button492.Text = "deversement";
			//
			//Button494
			//
			this.Button494.Location = new Point(589, 66);
			this.Button494.Name = "Button494";
			this.Button494.Size = new Size(85, 23);
			this.Button494.TabIndex = 10;
			this.Button494.Text = "Dév. traverse";
			//
			//CheckBox62
			//
			this.CheckBox62.Location = new Point(545, 44);
			this.CheckBox62.Name = "CheckBox62";
			this.CheckBox62.Size = new Size(89, 20);
			this.CheckBox62.TabIndex = 11;
			this.CheckBox62.Text = "Raccourci";
			//
			//CheckBox63
			//
			this.CheckBox63.Location = new Point(8, 71);
			this.CheckBox63.Name = "CheckBox63";
			this.CheckBox63.Size = new Size(107, 20);
			this.CheckBox63.TabIndex = 12;
			this.CheckBox63.Text = "Afficher profils";
			//
			//Label331
			//
			this.Label331.Location = new Point(119, 71);
			this.Label331.Name = "Label331";
			this.Label331.Size = new Size(54, 16);
			this.Label331.TabIndex = 13;
			this.Label331.Text = "";
			//
			//Label330
			//
			this.Label330.Location = new Point(177, 71);
			this.Label330.Name = "Label330";
			this.Label330.Size = new Size(54, 16);
			this.Label330.TabIndex = 14;
			this.Label330.Text = "";
			//
			//Label292
			//
			this.Label292.Location = new Point(235, 71);
			this.Label292.Name = "Label292";
			this.Label292.Size = new Size(54, 16);
			this.Label292.TabIndex = 15;
			this.Label292.Text = "";
			//
			//Label290
			//
			this.Label290.Location = new Point(293, 71);
			this.Label290.Name = "Label290";
			this.Label290.Size = new Size(54, 16);
			this.Label290.TabIndex = 16;
			this.Label290.Text = "";
			//
			//Label332
			//
			this.Label332.Location = new Point(351, 71);
			this.Label332.Name = "Label332";
			this.Label332.Size = new Size(54, 16);
			this.Label332.TabIndex = 17;
			this.Label332.Text = "";
			//
			//Button456
			//
			this.Button456.Location = new Point(887, 28);
			this.Button456.Name = "Button456";
			this.Button456.Size = new Size(84, 23);
			this.Button456.TabIndex = 18;
			this.Button456.Text = "Mémoriser";
			//
			//Panel62
			//
			this.Panel62.Controls.Add(this.Label333);
			this.Panel62.Controls.Add(this.Button493);
			this.Panel62.Controls.Add(this.Button495);
			this.Panel62.Controls.Add(this.Button496);
			this.Panel62.Controls.Add(this.Button497);
			this.Panel62.Controls.Add(this.Button498);
			this.Panel62.Controls.Add(this.Label334);
			this.Panel62.Controls.Add(this.Button499);
			this.Panel62.Controls.Add(this.Button457);
			this.Panel62.Controls.Add(this.Button500);
			this.Panel62.Controls.Add(this.Label35);
			this.Panel62.Controls.Add(this.Button504);
			this.Panel62.Controls.Add(this.Button505);
			this.Panel62.Controls.Add(this.Button506);
			this.Panel62.Controls.Add(this.Button507);
			this.Panel62.BorderStyle = BorderStyle.FixedSingle;
			this.Panel62.Location = new Point(104, 64);
			this.Panel62.Name = "Panel62";
			this.Panel62.Size = new Size(640, 100);
			this.Panel62.TabIndex = 81;
			this.Panel62.Visible = false;
			//
			//Label333
			//
			this.Label333.Location = new Point(8, 8);
			this.Label333.Name = "Label333";
			this.Label333.Size = new Size(54, 16);
			this.Label333.TabIndex = 0;
			this.Label333.Text = "";
			//
			//Button493
			//
			this.Button493.Location = new Point(66, 8);
			this.Button493.Name = "Button493";
			this.Button493.Size = new Size(64, 23);
			this.Button493.TabIndex = 1;
			this.Button493.Text = "QUITTER";
			//
			//Button495
			//
			this.Button495.Location = new Point(134, 8);
			this.Button495.Name = "Button495";
			this.Button495.Size = new Size(91, 23);
			this.Button495.TabIndex = 2;
			this.Button495.Text = "Vue relue N°";
			//
			//Button496
			//
			this.Button496.Location = new Point(229, 8);
			this.Button496.Name = "Button496";
			this.Button496.Size = new Size(129, 23);
			this.Button496.TabIndex = 3;
			this.Button496.Text = "Remémoriser de 1 à";
			//
			//Button497
			//
			this.Button497.Location = new Point(362, 8);
			this.Button497.Name = "Button497";
			this.Button497.Size = new Size(104, 23);
			this.Button497.TabIndex = 4;
			this.Button497.Text = "RELIRE vue 1 à";
			//
			//Button498
			//
			this.Button498.Location = new Point(470, 8);
			this.Button498.Name = "Button498";
			this.Button498.Size = new Size(116, 23);
			this.Button498.TabIndex = 5;
			this.Button498.Text = "Vue mémorisée N°";
			//
			//Label334
			//
			this.Label334.Location = new Point(8, 35);
			this.Label334.Name = "Label334";
			this.Label334.Size = new Size(230, 30);
			this.Label334.TabIndex = 6;
			this.Label334.Text = "Création d'une 1ère vue à mémoriser ?";
			//
			//Button499
			//
			this.Button499.Location = new Point(242, 35);
			this.Button499.Name = "Button499";
			this.Button499.Size = new Size(79, 23);
			this.Button499.TabIndex = 7;
			this.Button499.Text = "Impression";
			//
			//Button457
			//
			this.Button457.Location = new Point(325, 35);
			this.Button457.Name = "Button457";
			this.Button457.Size = new Size(91, 23);
			this.Button457.TabIndex = 8;
			this.Button457.Text = "Vue relue N°";
			//
			//Button500
			//
			this.Button500.Location = new Point(420, 35);
			this.Button500.Name = "Button500";
			this.Button500.Size = new Size(160, 23);
			this.Button500.TabIndex = 9;
			this.Button500.Text = "Annulation des mémoires";
			//
			//Button501
			//
			this.Button501.Location = new Point(554, 142);
			this.Button501.Name = "Button501";
			this.Button501.Size = new Size(64, 23);
			this.Button501.TabIndex = 14;
			this.Button501.Text = "PLAN n°";
			//
			//Button502
			//
			this.Button502.Location = new Point(622, 142);
			this.Button502.Name = "Button502";
			this.Button502.Size = new Size(64, 23);
			this.Button502.TabIndex = 15;
			this.Button502.Text = "PLAN n°";
			//
			//Button503
			//
			this.Button503.Location = new Point(8, 275);
			this.Button503.Name = "Button503";
			this.Button503.Size = new Size(154, 23);
			this.Button503.TabIndex = 16;
			this.Button503.Text = "Visualiser plan N° 1 à";
			//
			//Button206
			//
			this.Button206.Location = new Point(166, 275);
			this.Button206.Name = "Button206";
			this.Button206.Size = new Size(64, 23);
			this.Button206.TabIndex = 17;
			this.Button206.Text = "Plans";
			//
			//Label35
			//
			this.Label35.Location = new Point(584, 35);
			this.Label35.Name = "Label35";
			this.Label35.Size = new Size(48, 16);
			this.Label35.TabIndex = 10;
			this.Label35.Text = "";
			//
			//Button504
			//
			this.Button504.Location = new Point(8, 69);
			this.Button504.Name = "Button504";
			this.Button504.Size = new Size(85, 23);
			this.Button504.TabIndex = 11;
			this.Button504.Text = "Aide impr.";
			//
			//Button505
			//
			this.Button505.Location = new Point(97, 69);
			this.Button505.Name = "Button505";
			this.Button505.Size = new Size(72, 23);
			this.Button505.TabIndex = 12;
			this.Button505.Text = "Doublons";
			//
			//Button506
			//
			this.Button506.Location = new Point(173, 69);
			this.Button506.Name = "Button506";
			this.Button506.Size = new Size(72, 23);
			this.Button506.TabIndex = 13;
			this.Button506.Text = "Aide compo.";
			//
			//Button507
			//
			this.Button507.Location = new Point(249, 69);
			this.Button507.Name = "Button507";
			this.Button507.Size = new Size(64, 23);
			this.Button507.TabIndex = 14;
			this.Button507.Text = "Aide plan";
			//
			//RadioButton142
			//
			this.RadioButton142.Location = new Point(8, 48);
			this.RadioButton142.Name = "RadioButton142";
			this.RadioButton142.Size = new Size(183, 20);
			this.RadioButton142.TabIndex = 0;
			this.RadioButton142.Text = "Panne trans. Y";
			//
			//RadioButton144
			//
			this.RadioButton144.Location = new Point(195, 48);
			this.RadioButton144.Name = "RadioButton144";
			this.RadioButton144.Size = new Size(139, 20);
			this.RadioButton144.TabIndex = 1;
			this.RadioButton144.Text = "Lisse EST";
			//
			//RadioButton143
			//
			this.RadioButton143.Location = new Point(338, 48);
			this.RadioButton143.Name = "RadioButton143";
			this.RadioButton143.Size = new Size(152, 20);
			this.RadioButton143.TabIndex = 2;
			this.RadioButton143.Text = "Lisse OUEST";
			//
			//GroupBox127
			//
			this.GroupBox127.Controls.Add(this.NumericUpDown71);
			this.GroupBox127.Controls.Add(this.NumericUpDown72);
			this.GroupBox127.Controls.Add(this.Label160);
			this.GroupBox127.Controls.Add(this.Label153);
			this.GroupBox127.Controls.Add(this.Label158);
			this.GroupBox127.Controls.Add(this.Label159);
			this.GroupBox127.Controls.Add(this.Button252);
			this.GroupBox127.Controls.Add(this.Button257);
			this.GroupBox127.Controls.Add(this.Button259);
			this.GroupBox127.Controls.Add(this.Button261);
			this.GroupBox127.Location = new Point(8, 8);
			this.GroupBox127.Name = "GroupBox127";
			this.GroupBox127.Size = new Size(640, 195);
			this.GroupBox127.TabIndex = 0;
			this.GroupBox127.Text = "Série";
			//
			//GroupBox77
			//
			this.GroupBox77.Controls.Add(this.RadioButton53);
			this.GroupBox77.Controls.Add(this.RadioButton48);
			this.GroupBox77.Controls.Add(this.Label319);
			this.GroupBox77.Controls.Add(this.Label317);
			this.GroupBox77.Controls.Add(this.Label322);
			this.GroupBox77.Location = new Point(8, 207);
			this.GroupBox77.Name = "GroupBox77";
			this.GroupBox77.Size = new Size(292, 68);
			this.GroupBox77.TabIndex = 1;
			this.GroupBox77.Text = "";
			//
			//RadioButton149
			//
			this.RadioButton149.Location = new Point(494, 48);
			this.RadioButton149.Name = "RadioButton149";
			this.RadioButton149.Size = new Size(133, 20);
			this.RadioButton149.TabIndex = 3;
			this.RadioButton149.Text = "Porte SUD";
			//
			//RadioButton150
			//
			this.RadioButton150.Location = new Point(8, 72);
			this.RadioButton150.Name = "RadioButton150";
			this.RadioButton150.Size = new Size(139, 20);
			this.RadioButton150.TabIndex = 4;
			this.RadioButton150.Text = "Porte NORD";
			//
			//RadioButton151
			//
			this.RadioButton151.Location = new Point(151, 72);
			this.RadioButton151.Name = "RadioButton151";
			this.RadioButton151.Size = new Size(139, 20);
			this.RadioButton151.TabIndex = 5;
			this.RadioButton151.Text = "Porte EST";
			//
			//RadioButton152
			//
			this.RadioButton152.Location = new Point(294, 72);
			this.RadioButton152.Name = "RadioButton152";
			this.RadioButton152.Size = new Size(152, 20);
			this.RadioButton152.TabIndex = 6;
			this.RadioButton152.Text = "Porte OUEST";
			//
			//RadioButton148
			//
			this.RadioButton148.Location = new Point(450, 72);
			this.RadioButton148.Name = "RadioButton148";
			this.RadioButton148.Size = new Size(133, 20);
			this.RadioButton148.TabIndex = 7;
			this.RadioButton148.Text = "Fenêtre SUD";
			//
			//RadioButton147
			//
			this.RadioButton147.Location = new Point(8, 96);
			this.RadioButton147.Name = "RadioButton147";
			this.RadioButton147.Size = new Size(139, 20);
			this.RadioButton147.TabIndex = 8;
			this.RadioButton147.Text = "Fenêtre NORD";
			//
			//RadioButton146
			//
			this.RadioButton146.Location = new Point(151, 96);
			this.RadioButton146.Name = "RadioButton146";
			this.RadioButton146.Size = new Size(139, 20);
			this.RadioButton146.TabIndex = 9;
			this.RadioButton146.Text = "Fenêtre EST";
			//
			//RadioButton145
			//
			this.RadioButton145.Location = new Point(294, 96);
			this.RadioButton145.Name = "RadioButton145";
			this.RadioButton145.Size = new Size(152, 20);
			this.RadioButton145.TabIndex = 10;
			this.RadioButton145.Text = "Fenêtre OUEST";
			//
			//RadioButton53
			//
			this.RadioButton53.Location = new Point(8, 20);
			this.RadioButton53.Name = "RadioButton53";
			this.RadioButton53.Size = new Size(107, 20);
			this.RadioButton53.TabIndex = 0;
			this.RadioButton53.Text = "RadioButton53";
			this.RadioButton53.Visible = false;
			//
			//RadioButton48
			//
			this.RadioButton48.Location = new Point(119, 20);
			this.RadioButton48.Name = "RadioButton48";
			this.RadioButton48.Size = new Size(107, 20);
			this.RadioButton48.TabIndex = 1;
			this.RadioButton48.Text = "RadioButton48";
			this.RadioButton48.Visible = false;
			//
			//RadioButton154
			//
			this.RadioButton154.Location = new Point(8, 120);
			this.RadioButton154.Name = "RadioButton154";
			this.RadioButton154.Size = new Size(139, 20);
			this.RadioButton154.TabIndex = 11;
			this.RadioButton154.Text = "Portique stab. X";
			//
			//RadioButton153
			//
			this.RadioButton153.Location = new Point(151, 120);
			this.RadioButton153.Name = "RadioButton153";
			this.RadioButton153.Size = new Size(89, 20);
			this.RadioButton153.TabIndex = 12;
			this.RadioButton153.Text = "Croix V X";
			//
			//Label319
			//
			this.Label319.Location = new Point(230, 20);
			this.Label319.Name = "Label319";
			this.Label319.Size = new Size(54, 16);
			this.Label319.TabIndex = 2;
			this.Label319.Text = "";
			//
			//Label317
			//
			this.Label317.Location = new Point(8, 44);
			this.Label317.Name = "Label317";
			this.Label317.Size = new Size(54, 16);
			this.Label317.TabIndex = 3;
			this.Label317.Text = "";
			//
			//Label322
			//
			this.Label322.Location = new Point(66, 44);
			this.Label322.Name = "Label322";
			this.Label322.Size = new Size(54, 16);
			this.Label322.TabIndex = 4;
			this.Label322.Text = "";
			//
			//GroupBox128
			//
			this.GroupBox128.Controls.Add(this.Label325);
			this.GroupBox128.Controls.Add(this.Label323);
			this.GroupBox128.Controls.Add(this.Label326);
			this.GroupBox128.Location = new Point(8, 288);
			this.GroupBox128.Name = "GroupBox128";
			this.GroupBox128.Size = new Size(478, 72);
			this.GroupBox128.TabIndex = 10;
			this.GroupBox128.Text = "Spectre";
			this.GroupBox128.Visible = false;
			//
			//GroupBox129
			//
			this.GroupBox129.Controls.Add(this.RadioButton157);
			this.GroupBox129.Controls.Add(this.RadioButton156);
			this.GroupBox129.Controls.Add(this.RadioButton155);
			this.GroupBox129.Controls.Add(this.Label324);
			this.GroupBox129.Controls.Add(this.Label321);
			this.GroupBox129.Location = new Point(8, 362);
			this.GroupBox129.Name = "GroupBox129";
			this.GroupBox129.Size = new Size(478, 66);
			this.GroupBox129.TabIndex = 11;
			this.GroupBox129.Text = "Ductilité";
			//
			//RadioButton157
			//
			this.RadioButton157.Location = new Point(8, 16);
			this.RadioButton157.Name = "RadioButton157";
			this.RadioButton157.Size = new Size(56, 20);
			this.RadioButton157.TabIndex = 0;
			this.RadioButton157.Text = "DCH";
			//
			//RadioButton156
			//
			this.RadioButton156.Location = new Point(68, 16);
			this.RadioButton156.Name = "RadioButton156";
			this.RadioButton156.Size = new Size(56, 20);
			this.RadioButton156.TabIndex = 1;
			this.RadioButton156.Text = "DCM";
			//
			//RadioButton155
			//
			this.RadioButton155.Location = new Point(128, 16);
			this.RadioButton155.Name = "RadioButton155";
			this.RadioButton155.Size = new Size(56, 20);
			this.RadioButton155.TabIndex = 2;
			this.RadioButton155.Text = "DCL";
			//
			//Label323
			//
			this.Label323.Location = new Point(8, 16);
			this.Label323.Name = "Label323";
			this.Label323.Size = new Size(290, 16);
			this.Label323.TabIndex = 5;
			//
			//Label324
			//
			this.Label324.Location = new Point(188, 18);
			this.Label324.Name = "Label324";
			this.Label324.Size = new Size(160, 16);
			this.Label324.TabIndex = 3;
			this.Label324.Text = "---> Coeff. comportement q =";
			//
			//Label327
			//
			this.Label327.Location = new Point(683, 8);
			this.Label327.Name = "Label327";
			this.Label327.Size = new Size(54, 16);
			this.Label327.TabIndex = 4;
			this.Label327.Text = "Sismique";
			this.Label327.Visible = false;
			//
			//RadioButton159
			//
			this.RadioButton159.Location = new Point(294, 120);
			this.RadioButton159.Name = "RadioButton159";
			this.RadioButton159.Size = new Size(152, 20);
			this.RadioButton159.TabIndex = 13;
			this.RadioButton159.Text = "Portique stab. Y";
			//
			//RadioButton158
			//
			this.RadioButton158.Location = new Point(450, 120);
			this.RadioButton158.Name = "RadioButton158";
			this.RadioButton158.Size = new Size(89, 20);
			this.RadioButton158.TabIndex = 14;
			this.RadioButton158.Text = "Croix V Y";
			//
			//Button468
			//
			this.Button468.Location = new Point(654, 35);
			this.Button468.Name = "Button468";
			this.Button468.Size = new Size(236, 23);
			this.Button468.TabIndex = 5;
			this.Button468.Text = "POINT pour créer un NOEUD de CALCUL";
			//
			//Label321
			//
			this.Label321.Location = new Point(410, 18);
			this.Label321.Name = "Label321";
			this.Label321.Size = new Size(54, 16);
			this.Label321.TabIndex = 6;
			this.Label321.Text = "";
			//
			//NumericUpDown71
			//
			this.NumericUpDown71.DecimalPlaces = 2;
			this.NumericUpDown71.Location = new Point(194, 92);
			this.NumericUpDown71.Maximum = 1000000000;
			this.NumericUpDown71.Minimum = -1000000000;
			this.NumericUpDown71.Name = "NumericUpDown71";
			this.NumericUpDown71.Size = new Size(80, 20);
			this.NumericUpDown71.TabIndex = 15;
			//
			//NumericUpDown72
			//
			this.NumericUpDown72.DecimalPlaces = 2;
			this.NumericUpDown72.Location = new Point(278, 92);
			this.NumericUpDown72.Maximum = 1000000000;
			this.NumericUpDown72.Minimum = -1000000000;
			this.NumericUpDown72.Name = "NumericUpDown72";
			this.NumericUpDown72.Size = new Size(80, 20);
			this.NumericUpDown72.TabIndex = 16;
			this.NumericUpDown72.KeyPress += this.NumericUpDown72_KeyPress;
			//
			//Label160
			//
			this.Label160.Location = new Point(362, 92);
			this.Label160.Name = "Label160";
			this.Label160.Size = new Size(167, 16);
			this.Label160.TabIndex = 17;
			this.Label160.Text = "Posi panne / haut de pente";
			//
			//ComboBox1
			//
			this.ComboBox1.Location = new Point(402, 89);
			this.ComboBox1.Name = "ComboBox1";
			this.ComboBox1.Size = new Size(121, 21);
			this.ComboBox1.TabIndex = 26;
			this.ComboBox1.Text = "10";
			this.ComboBox1.Items.AddRange(new object[] { "6", "8", "10", "12", "14", "16", "20" });
			//
			//Button2
			//
			this.Button2.Location = new Point(402, 2);
			this.Button2.Name = "Button2";
			this.Button2.Size = new Size(84, 23);
			this.Button2.TabIndex = 82;
			this.Button2.Text = "Rotation 3D";
			this.Button2.Click += this.Button2_Click;
			//
			//PictureBox2
			//
			this.PictureBox2.BackColor = Color.FromArgb(255, 255, 255);
			this.PictureBox2.Location = new Point(32, 8);
			this.PictureBox2.Name = "PictureBox2";
			this.PictureBox2.Size = new Size(20, 20);
			this.PictureBox2.TabIndex = 1;
			this.PictureBox2.Click += this.PictureBox2_Click;
			//
			//RadioButton2
			//
			this.RadioButton2.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.RadioButton2.Location = new Point(1136, 734);
			this.RadioButton2.Name = "RadioButton2";
			this.RadioButton2.Size = new Size(55, 20);
			this.RadioButton2.TabIndex = 83;
			this.RadioButton2.Text = "Lignes";
			//
			//Button3
			//
			this.Button3.Location = new Point(0, 636);
			this.Button3.Name = "Button3";
			this.Button3.Size = new Size(50, 23);
			this.Button3.TabIndex = 84;
			this.Button3.Text = "Boîtes";
			this.ToolTip1.SetToolTip(this.Button3, "Création de BOITES et RECTANGLES");
			this.Button3.Click += this.Button3_Click;
			//
			//PictureBox3
			//
			this.PictureBox3.BackColor = Color.FromArgb(214, 214, 214);
			this.PictureBox3.Location = new Point(56, 8);
			this.PictureBox3.Name = "PictureBox3";
			this.PictureBox3.Size = new Size(20, 20);
			this.PictureBox3.TabIndex = 2;
			this.PictureBox3.Click += this.PictureBox3_Click;
			//
			//Panel4
			//
			this.Panel4.Controls.Add(this.NumericUpDown8);
			this.Panel4.BorderStyle = BorderStyle.FixedSingle;
			this.Panel4.Location = new Point(104, 64);
			this.Panel4.Name = "Panel4";
			this.Panel4.Size = new Size(170, 36);
			this.Panel4.TabIndex = 85;
			this.Panel4.Visible = false;
			//
			//PictureBox4
			//
			this.PictureBox4.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox4.Location = new Point(402, 28);
			this.PictureBox4.Name = "PictureBox4";
			this.PictureBox4.Size = new Size(24, 20);
			this.PictureBox4.TabIndex = 86;
			//
			//CheckBox5
			//
			this.CheckBox5.Location = new Point(58, 208);
			this.CheckBox5.Name = "CheckBox5";
			this.CheckBox5.Size = new Size(52, 20);
			this.CheckBox5.TabIndex = 17;
			this.CheckBox5.Text = "Centre";
			//
			//Panel5
			//
			this.Panel5.Controls.Add(this.GroupBox10);
			this.Panel5.Controls.Add(this.GroupBox11);
			this.Panel5.Controls.Add(this.GroupBox12);
			this.Panel5.Controls.Add(this.NumericUpDown17);
			this.Panel5.Controls.Add(this.Button65);
			this.Panel5.BorderStyle = BorderStyle.FixedSingle;
			this.Panel5.Location = new Point(104, 64);
			this.Panel5.Name = "Panel5";
			this.Panel5.Size = new Size(590, 230);
			this.Panel5.TabIndex = 87;
			this.Panel5.Visible = false;
			//
			//PictureBox5
			//
			this.PictureBox5.BackColor = Color.FromArgb(192, 192, 192);
			this.PictureBox5.Location = new Point(80, 8);
			this.PictureBox5.Name = "PictureBox5";
			this.PictureBox5.Size = new Size(20, 20);
			this.PictureBox5.TabIndex = 3;
			this.PictureBox5.Click += this.PictureBox5_Click;
			//
			//Panel6
			//
			this.Panel6.Controls.Add(this.GroupBox83);
			this.Panel6.Controls.Add(this.GroupBox5);
			this.Panel6.Controls.Add(this.GroupBox8);
			this.Panel6.Controls.Add(this.GroupBox9);
			this.Panel6.Controls.Add(this.GroupBox13);
			this.Panel6.Controls.Add(this.GroupBox14);
			this.Panel6.Controls.Add(this.GroupBox15);
			this.Panel6.Controls.Add(this.Label140);
			this.Panel6.Controls.Add(this.GroupBox63);
			this.Panel6.Controls.Add(this.GroupBox64);
			this.Panel6.Controls.Add(this.GroupBox65);
			this.Panel6.Controls.Add(this.GroupBox75);
			this.Panel6.Controls.Add(this.GroupBox76);
			this.Panel6.Controls.Add(this.Button66);
			this.Panel6.BorderStyle = BorderStyle.FixedSingle;
			this.Panel6.Location = new Point(104, 64);
			this.Panel6.Name = "Panel6";
			this.Panel6.Size = new Size(695, 392);
			this.Panel6.TabIndex = 88;
			this.Panel6.Visible = false;
			//
			//PictureBox6
			//
			this.PictureBox6.BackColor = Color.FromArgb(173, 173, 173);
			this.PictureBox6.Location = new Point(104, 8);
			this.PictureBox6.Name = "PictureBox6";
			this.PictureBox6.Size = new Size(20, 20);
			this.PictureBox6.TabIndex = 4;
			this.PictureBox6.Click += this.PictureBox6_Click;
			//
			//NumericUpDown7
			//
			this.NumericUpDown7.Location = new Point(356, 8);
			this.NumericUpDown7.Maximum = 1000000000;
			this.NumericUpDown7.Minimum = -1000000000;
			this.NumericUpDown7.Name = "NumericUpDown7";
			this.NumericUpDown7.Size = new Size(80, 20);
			this.NumericUpDown7.TabIndex = 4;
			//
			//PictureBox7
			//
			this.PictureBox7.BackColor = Color.FromArgb(132, 132, 132);
			this.PictureBox7.Location = new Point(128, 8);
			this.PictureBox7.Name = "PictureBox7";
			this.PictureBox7.Size = new Size(20, 20);
			this.PictureBox7.TabIndex = 5;
			this.PictureBox7.Click += this.PictureBox7_Click;
			//
			//NumericUpDown8
			//
			this.NumericUpDown8.DecimalPlaces = 0;
			this.NumericUpDown8.Location = new Point(8, 8);
			this.NumericUpDown8.Maximum = 1000000000;
			this.NumericUpDown8.Minimum = -1000000000;
			this.NumericUpDown8.Name = "NumericUpDown8";
			this.NumericUpDown8.Size = new Size(80, 20);
			this.NumericUpDown8.TabIndex = 0;
			this.LabelDivisions.Location = new Point(92, 10);
			this.LabelDivisions.Name = "LabelDivisions";
			this.LabelDivisions.Size = new Size(70, 16);
			this.LabelDivisions.Text = "divisions";
			this.Panel4.Controls.Add(this.LabelDivisions);
			//
			//Panel8
			//
			this.Panel8.Controls.Add(this.PictureBox19);
			this.Panel8.Controls.Add(this.PictureBox2);
			this.Panel8.Controls.Add(this.PictureBox3);
			this.Panel8.Controls.Add(this.PictureBox5);
			this.Panel8.Controls.Add(this.PictureBox6);
			this.Panel8.Controls.Add(this.PictureBox7);
			this.Panel8.Controls.Add(this.PictureBox8);
			this.Panel8.Controls.Add(this.PictureBox9);
			this.Panel8.Controls.Add(this.PictureBox10);
			this.Panel8.Controls.Add(this.PictureBox11);
			this.Panel8.Controls.Add(this.PictureBox12);
			this.Panel8.Controls.Add(this.PictureBox13);
			this.Panel8.Controls.Add(this.PictureBox14);
			this.Panel8.Controls.Add(this.PictureBox15);
			this.Panel8.Controls.Add(this.PictureBox17);
			this.Panel8.Controls.Add(this.PictureBox18);
			this.Panel8.Controls.Add(this.PictureBox20);
			this.Panel8.Controls.Add(this.PictureBox21);
			this.Panel8.Controls.Add(this.PictureBox22);
			this.Panel8.Controls.Add(this.PictureBox23);
			this.Panel8.Controls.Add(this.PictureBox24);
			this.Panel8.Controls.Add(this.PictureBox25);
			this.Panel8.Controls.Add(this.PictureBox26);
			this.Panel8.Controls.Add(this.PictureBox27);
			this.Panel8.Controls.Add(this.PictureBox28);
			this.Panel8.Controls.Add(this.PictureBox29);
			this.Panel8.Controls.Add(this.PictureBox30);
			this.Panel8.Controls.Add(this.PictureBox31);
			this.Panel8.Controls.Add(this.PictureBox32);
			this.Panel8.Controls.Add(this.PictureBox33);
			this.Panel8.Controls.Add(this.PictureBox34);
			this.Panel8.Controls.Add(this.PictureBox35);
			this.Panel8.BorderStyle = BorderStyle.FixedSingle;
			this.Panel8.Location = new Point(104, 64);
			this.Panel8.Name = "Panel8";
			this.Panel8.Size = new Size(684, 60);
			this.Panel8.TabIndex = 89;
			this.Panel8.Visible = false;
			//
			//PictureBox8
			//
			this.PictureBox8.BackColor = Color.FromArgb(91, 91, 91);
			this.PictureBox8.Location = new Point(152, 8);
			this.PictureBox8.Name = "PictureBox8";
			this.PictureBox8.Size = new Size(20, 20);
			this.PictureBox8.TabIndex = 6;
			this.PictureBox8.Click += this.PictureBox8_Click;
			//
			//NumericUpDown9
			//
			this.NumericUpDown9.DecimalPlaces = 2;
			this.NumericUpDown9.Location = new Point(440, 8);
			this.NumericUpDown9.Maximum = 1000000000;
			this.NumericUpDown9.Minimum = -1000000000;
			this.NumericUpDown9.Name = "NumericUpDown9";
			this.NumericUpDown9.Size = new Size(80, 20);
			this.NumericUpDown9.TabIndex = 5;
			//
			//Panel9
			//
			this.Panel9.Controls.Add(this.NumericUpDown15);
			this.Panel1.Controls.Add(this.Button59);
			this.Panel1.Controls.Add(this.Button60);
			this.Panel9.Controls.Add(this.Button82);
			this.Panel9.Controls.Add(this.Button83);
			this.Panel9.BorderStyle = BorderStyle.FixedSingle;
			this.Panel9.Location = new Point(104, 64);
			this.Panel9.Name = "Panel9";
			this.Panel9.Size = new Size(470, 39);
			this.Panel9.TabIndex = 90;
			this.Panel9.Visible = false;
			//
			//PictureBox9
			//
			this.PictureBox9.BackColor = Color.FromArgb(255, 0, 0);
			this.PictureBox9.Location = new Point(176, 8);
			this.PictureBox9.Name = "PictureBox9";
			this.PictureBox9.Size = new Size(20, 20);
			this.PictureBox9.TabIndex = 7;
			this.PictureBox9.Click += this.PictureBox9_Click;
			//
			//RadioButton9
			//
			this.RadioButton9.Location = new Point(76, 15);
			this.RadioButton9.Name = "RadioButton9";
			this.RadioButton9.Size = new Size(96, 20);
			this.RadioButton9.TabIndex = 8;
			this.RadioButton9.Text = "Sans cotes 3D";
			//
			//GroupBox10
			//
			this.GroupBox10.Controls.Add(this.NumericUpDown10);
			this.GroupBox10.Controls.Add(this.NumericUpDown11);
			this.GroupBox10.Controls.Add(this.Button67);
			this.GroupBox10.Controls.Add(this.Button63);
			this.GroupBox10.Controls.Add(this.Button64);
			this.GroupBox10.Location = new Point(8, 8);
			this.GroupBox10.Name = "GroupBox10";
			this.GroupBox10.Size = new Size(322, 78);
			this.GroupBox10.TabIndex = 0;
			this.GroupBox10.Text = "Tranche en plan";
			this.GroupBox10.Visible = false;
			//
			//PictureBox10
			//
			this.PictureBox10.BackColor = Color.FromArgb(255, 255, 0);
			this.PictureBox10.Location = new Point(200, 8);
			this.PictureBox10.Name = "PictureBox10";
			this.PictureBox10.Size = new Size(20, 20);
			this.PictureBox10.TabIndex = 8;
			this.PictureBox10.Click += this.PictureBox10_Click;
			//
			//GroupBox11
			//
			this.GroupBox11.Controls.Add(this.NumericUpDown12);
			this.GroupBox11.Controls.Add(this.Button70);
			this.GroupBox11.Controls.Add(this.NumericUpDown13);
			this.GroupBox11.Controls.Add(this.Button68);
			this.GroupBox11.Controls.Add(this.Button69);
			this.GroupBox11.Location = new Point(334, 8);
			this.GroupBox11.Name = "GroupBox11";
			this.GroupBox11.Size = new Size(248, 105);
			this.GroupBox11.TabIndex = 1;
			this.GroupBox11.Text = "Tranche longitudinale";
			this.GroupBox11.Visible = false;
			//
			//Panel11
			//
			this.Panel11.Controls.Add(this.Button84);
			this.Panel11.BorderStyle = BorderStyle.FixedSingle;
			this.Panel11.Location = new Point(104, 64);
			this.Panel11.Name = "Panel11";
			this.Panel11.Size = new Size(230, 39);
			this.Panel11.TabIndex = 91;
			this.Panel11.Visible = false;
			//
			//PictureBox11
			//
			this.PictureBox11.BackColor = Color.FromArgb(0, 255, 0);
			this.PictureBox11.Location = new Point(224, 8);
			this.PictureBox11.Name = "PictureBox11";
			this.PictureBox11.Size = new Size(20, 20);
			this.PictureBox11.TabIndex = 9;
			this.PictureBox11.Click += this.PictureBox11_Click;
			//
			//GroupBox12
			//
			this.GroupBox12.Controls.Add(this.NumericUpDown14);
			this.GroupBox12.Controls.Add(this.Button73);
			this.GroupBox12.Controls.Add(this.NumericUpDown16);
			this.GroupBox12.Controls.Add(this.Button71);
			this.GroupBox12.Controls.Add(this.Button72);
			this.GroupBox12.Location = new Point(8, 117);
			this.GroupBox12.Name = "GroupBox12";
			this.GroupBox12.Size = new Size(248, 105);
			this.GroupBox12.TabIndex = 2;
			this.GroupBox12.Text = "Tranche transversale";
			this.GroupBox12.Visible = false;
			//
			//PictureBox12
			//
			this.PictureBox12.BackColor = Color.FromArgb(0, 255, 255);
			this.PictureBox12.Location = new Point(248, 8);
			this.PictureBox12.Name = "PictureBox12";
			this.PictureBox12.Size = new Size(20, 20);
			this.PictureBox12.TabIndex = 10;
			this.PictureBox12.Click += this.PictureBox12_Click;
			//
			//RadioButton12
			//
			this.RadioButton12.Location = new Point(76, 15);
			this.RadioButton12.Name = "RadioButton12";
			this.RadioButton12.Size = new Size(96, 20);
			this.RadioButton12.TabIndex = 9;
			this.RadioButton12.Text = "3D contour";
			//
			//Button13
			//
			this.Button13.Location = new Point(0, 211);
			this.Button13.Name = "Button13";
			this.Button13.Size = new Size(50, 23);
			this.Button13.TabIndex = 92;
			this.Button13.Text = "QXYZ";
			this.ToolTip1.SetToolTip(this.Button13, "Crée Point");
			this.Button13.Click += this.Button13_Click;
			//
			//PictureBox13
			//
			this.PictureBox13.BackColor = Color.FromArgb(0, 102, 204);
			this.PictureBox13.Location = new Point(272, 8);
			this.PictureBox13.Name = "PictureBox13";
			this.PictureBox13.Size = new Size(20, 20);
			this.PictureBox13.TabIndex = 11;
			this.PictureBox13.Click += this.PictureBox13_Click;
			//
			//RadioButton13
			//
			this.RadioButton13.Location = new Point(76, 15);
			this.RadioButton13.Name = "RadioButton13";
			this.RadioButton13.Size = new Size(96, 20);
			this.RadioButton13.TabIndex = 10;
			this.RadioButton13.Text = "2D contour";
			//
			//Button14
			//
			this.Button14.Location = new Point(52, 211);
			this.Button14.Name = "Button14";
			this.Button14.Size = new Size(50, 23);
			this.Button14.TabIndex = 93;
			this.Button14.Text = "XYZ";
			this.ToolTip1.SetToolTip(this.Button14, "Dist. X");
			this.Button14.Click += this.Button14_Click;
			//
			//PictureBox14
			//
			this.PictureBox14.BackColor = Color.FromArgb(255, 0, 255);
			this.PictureBox14.Location = new Point(296, 8);
			this.PictureBox14.Name = "PictureBox14";
			this.PictureBox14.Size = new Size(20, 20);
			this.PictureBox14.TabIndex = 12;
			this.PictureBox14.Click += this.PictureBox14_Click;
			//
			//TextBox14
			//
			this.TextBox14.Location = new Point(304, 207);
			this.TextBox14.Name = "TextBox14";
			this.TextBox14.Size = new Size(100, 20);
			this.TextBox14.TabIndex = 2;
			//
			//Button15
			//
			this.Button15.Location = new Point(52, 261);
			this.Button15.Name = "Button15";
			this.Button15.Size = new Size(50, 23);
			this.Button15.TabIndex = 94;
			this.Button15.Text = "Z";
			this.ToolTip1.SetToolTip(this.Button15, "Dist. Z");
			this.Button15.Click += this.Button15_Click;
			//
			//NumericUpDown15
			//
			this.NumericUpDown15.DecimalPlaces = 2;
			this.NumericUpDown15.Location = new Point(8, 8);
			this.NumericUpDown15.Maximum = 1000000000;
			this.NumericUpDown15.Minimum = -1000000000;
			this.NumericUpDown15.Name = "NumericUpDown15";
			this.NumericUpDown15.Size = new Size(80, 20);
			this.NumericUpDown15.TabIndex = 0;
			//
			//PictureBox15
			//
			this.PictureBox15.BackColor = Color.FromArgb(159, 255, 127);
			this.PictureBox15.Location = new Point(320, 8);
			this.PictureBox15.Name = "PictureBox15";
			this.PictureBox15.Size = new Size(20, 20);
			this.PictureBox15.TabIndex = 13;
			this.PictureBox15.Click += this.PictureBox15_Click;
			//
			//Button16
			//
			this.Button16.Location = new Point(0, 286);
			this.Button16.Name = "Button16";
			this.Button16.Size = new Size(50, 23);
			this.Button16.TabIndex = 95;
			this.Button16.Text = "Y";
			this.ToolTip1.SetToolTip(this.Button16, "Dist. Y");
			this.Button16.Click += this.Button16_Click;
			//
			//Button17
			//
			this.Button17.Location = new Point(52, 286);
			this.Button17.Name = "Button17";
			this.Button17.Size = new Size(50, 23);
			this.Button17.TabIndex = 96;
			this.Button17.Text = "X";
			this.ToolTip1.SetToolTip(this.Button17, "Dist. X");
			this.Button17.Click += this.Button17_Click;
			//
			//NumericUpDown17
			//
			this.NumericUpDown17.Location = new Point(260, 117);
			this.NumericUpDown17.Maximum = 1000000000;
			this.NumericUpDown17.Minimum = -1000000000;
			this.NumericUpDown17.Name = "NumericUpDown17";
			this.NumericUpDown17.Size = new Size(80, 20);
			this.NumericUpDown17.TabIndex = 3;
			//
			//PictureBox17
			//
			this.PictureBox17.BackColor = Color.FromArgb(255, 223, 127);
			this.PictureBox17.Location = new Point(344, 8);
			this.PictureBox17.Name = "PictureBox17";
			this.PictureBox17.Size = new Size(20, 20);
			this.PictureBox17.TabIndex = 14;
			this.PictureBox17.Click += this.PictureBox17_Click;
			//
			//RadioButton17
			//
			this.RadioButton17.Location = new Point(6, 15);
			this.RadioButton17.Name = "RadioButton17";
			this.RadioButton17.Size = new Size(120, 20);
			this.RadioButton17.TabIndex = 11;
			this.RadioButton17.Text = "Cotes en 3D";
			//
			//Button18
			//
			this.Button18.Location = new Point(0, 311);
			this.Button18.Name = "Button18";
			this.Button18.Size = new Size(50, 23);
			this.Button18.TabIndex = 97;
			this.Button18.Text = "LX";
			this.ToolTip1.SetToolTip(this.Button18, "Dist. X");
			this.Button18.Click += this.Button18_Click;
			//
			//PictureBox18
			//
			this.PictureBox18.BackColor = Color.FromArgb(63, 127, 0);
			this.PictureBox18.Location = new Point(368, 8);
			this.PictureBox18.Name = "PictureBox18";
			this.PictureBox18.Size = new Size(20, 20);
			this.PictureBox18.TabIndex = 15;
			this.PictureBox18.Click += this.PictureBox18_Click;
			//
			//RadioButton18
			//
			this.RadioButton18.Location = new Point(130, 15);
			this.RadioButton18.Name = "RadioButton18";
			this.RadioButton18.Size = new Size(180, 20);
			this.RadioButton18.TabIndex = 12;
			this.RadioButton18.Text = "Pas de cotes en 3D";
			//
			//Button19
			//
			this.Button19.Location = new Point(52, 311);
			this.Button19.Name = "Button19";
			this.Button19.Size = new Size(50, 23);
			this.Button19.TabIndex = 98;
			this.Button19.Text = "LY";
			this.ToolTip1.SetToolTip(this.Button19, "Dist. Y");
			this.Button19.Click += this.Button19_Click;
			//
			//NumericUpDown19
			//
			this.NumericUpDown19.Location = new Point(4, 232);
			this.NumericUpDown19.Maximum = 1000000000;
			this.NumericUpDown19.Minimum = -1000000000;
			this.NumericUpDown19.Name = "NumericUpDown19";
			this.NumericUpDown19.Size = new Size(52, 20);
			this.NumericUpDown19.TabIndex = 18;
			//
			//Button20
			//
			this.Button20.Location = new Point(0, 336);
			this.Button20.Name = "Button20";
			this.Button20.Size = new Size(50, 23);
			this.Button20.TabIndex = 99;
			this.Button20.Text = "LZ";
			this.ToolTip1.SetToolTip(this.Button20, "Dist. Z");
			this.Button20.Click += this.Button20_Click;
			//
			//Label20
			//
			this.Label20.Location = new Point(144, 199);
			this.Label20.Name = "Label20";
			this.Label20.Size = new Size(52, 16);
			this.Label20.TabIndex = 9;
			this.Label20.Text = "N°";
			//
			//NumericUpDown20
			//
			this.NumericUpDown20.Location = new Point(58, 232);
			this.NumericUpDown20.Maximum = 1000000000;
			this.NumericUpDown20.Minimum = -1000000000;
			this.NumericUpDown20.Name = "NumericUpDown20";
			this.NumericUpDown20.Size = new Size(52, 20);
			this.NumericUpDown20.TabIndex = 19;
			//
			//PictureBox20
			//
			this.PictureBox20.BackColor = Color.FromArgb(255, 191, 0);
			this.PictureBox20.Location = new Point(392, 8);
			this.PictureBox20.Name = "PictureBox20";
			this.PictureBox20.Size = new Size(20, 20);
			this.PictureBox20.TabIndex = 16;
			this.PictureBox20.Click += this.PictureBox20_Click;
			//
			//Button21
			//
			this.Button21.Location = new Point(0, 236);
			this.Button21.Name = "Button21";
			this.Button21.Size = new Size(50, 23);
			this.Button21.TabIndex = 100;
			this.Button21.Text = "LXYZ";
			this.ToolTip1.SetToolTip(this.Button21, "Dist. X");
			this.Button21.Click += this.Button21_Click;
			//
			//Label21
			//
			this.Label21.Location = new Point(8, 199);
			this.Label21.Name = "Label21";
			this.Label21.Size = new Size(52, 16);
			this.Label21.TabIndex = 10;
			this.Label21.Text = "R";
			//
			//NumericUpDown21
			//
			this.NumericUpDown21.Location = new Point(4, 256);
			this.NumericUpDown21.Maximum = 1000000000;
			this.NumericUpDown21.Minimum = -1000000000;
			this.NumericUpDown21.Name = "NumericUpDown21";
			this.NumericUpDown21.Size = new Size(52, 20);
			this.NumericUpDown21.TabIndex = 20;
			//
			//PictureBox21
			//
			this.PictureBox21.BackColor = Color.FromArgb(255, 255, 127);
			this.PictureBox21.Location = new Point(416, 8);
			this.PictureBox21.Name = "PictureBox21";
			this.PictureBox21.Size = new Size(20, 20);
			this.PictureBox21.TabIndex = 17;
			this.PictureBox21.Click += this.PictureBox21_Click;
			//
			//Button22
			//
			this.Button22.Location = new Point(518, 28);
			this.Button22.Name = "Button22";
			this.Button22.Size = new Size(47, 23);
			this.Button22.TabIndex = 101;
			this.Button22.Text = "Trait";
			//
			//Label22
			//
			this.Label22.Location = new Point(8, 215);
			this.Label22.Name = "Label22";
			this.Label22.Size = new Size(52, 16);
			this.Label22.TabIndex = 11;
			this.Label22.Text = "V";
			//
			//NumericUpDown22
			//
			this.NumericUpDown22.Location = new Point(58, 256);
			this.NumericUpDown22.Maximum = 1000000000;
			this.NumericUpDown22.Minimum = -1000000000;
			this.NumericUpDown22.Name = "NumericUpDown22";
			this.NumericUpDown22.Size = new Size(52, 20);
			this.NumericUpDown22.TabIndex = 21;
			//
			//PictureBox22
			//
			this.PictureBox22.BackColor = Color.FromArgb(153, 0, 0);
			this.PictureBox22.Location = new Point(440, 8);
			this.PictureBox22.Name = "PictureBox22";
			this.PictureBox22.Size = new Size(20, 20);
			this.PictureBox22.TabIndex = 18;
			this.PictureBox22.Click += this.PictureBox22_Click;
			//
			//RadioButton22
			//
			this.RadioButton22.Location = new Point(76, 15);
			this.RadioButton22.Name = "RadioButton22";
			this.RadioButton22.Size = new Size(96, 20);
			this.RadioButton22.TabIndex = 13;
			this.RadioButton22.Text = "Sans dégradé";
			this.RadioButton22.CheckedChanged += this.RadioButton22_CheckedChanged;
			//
			//Button23
			//
			this.Button23.Location = new Point(52, 336);
			this.Button23.Name = "Button23";
			this.Button23.Size = new Size(50, 23);
			this.Button23.TabIndex = 102;
			this.Button23.Text = "TRL";
			this.ToolTip1.SetToolTip(this.Button23, "Cliquer sur ORIGINE de la LIGNE");
			this.Button23.Click += this.Button23_Click;
			//
			//Label23
			//
			this.Label23.Location = new Point(8, 231);
			this.Label23.Name = "Label23";
			this.Label23.Size = new Size(52, 16);
			this.Label23.TabIndex = 12;
			this.Label23.Text = "B";
			//
			//NumericUpDown23
			//
			this.NumericUpDown23.Location = new Point(4, 280);
			this.NumericUpDown23.Maximum = 1000000000;
			this.NumericUpDown23.Minimum = -1000000000;
			this.NumericUpDown23.Name = "NumericUpDown23";
			this.NumericUpDown23.Size = new Size(52, 20);
			this.NumericUpDown23.TabIndex = 22;
			//
			//PictureBox23
			//
			this.PictureBox23.BackColor = Color.FromArgb(0, 153, 153);
			this.PictureBox23.Location = new Point(464, 8);
			this.PictureBox23.Name = "PictureBox23";
			this.PictureBox23.Size = new Size(20, 20);
			this.PictureBox23.TabIndex = 19;
			this.PictureBox23.Click += this.PictureBox23_Click;
			//
			//Button24
			//
			this.Button24.Location = new Point(0, 361);
			this.Button24.Name = "Button24";
			this.Button24.Size = new Size(50, 23);
			this.Button24.TabIndex = 103;
			this.Button24.Text = "DIV";
			this.ToolTip1.SetToolTip(this.Button24, "Cliquer sur ORIGINE de la LIGNE à diviser");
			this.Button24.Click += this.Button24_Click;
			//
			//PictureBox24
			//
			this.PictureBox24.BackColor = Color.FromArgb(127, 255, 255);
			this.PictureBox24.Location = new Point(488, 8);
			this.PictureBox24.Name = "PictureBox24";
			this.PictureBox24.Size = new Size(20, 20);
			this.PictureBox24.TabIndex = 20;
			this.PictureBox24.Click += this.PictureBox24_Click;
			//
			//Button25
			//
			this.Button25.Location = new Point(52, 361);
			this.Button25.Name = "Button25";
			this.Button25.Size = new Size(50, 23);
			this.Button25.TabIndex = 104;
			this.Button25.Text = "SL";
			this.ToolTip1.SetToolTip(this.Button25, "Cliquer sur ORIGINE de la LIGNE");
			this.Button25.Click += this.Button25_Click;
			//
			//PictureBox25
			//
			this.PictureBox25.BackColor = Color.FromArgb(127, 127, 63);
			this.PictureBox25.Location = new Point(512, 8);
			this.PictureBox25.Name = "PictureBox25";
			this.PictureBox25.Size = new Size(20, 20);
			this.PictureBox25.TabIndex = 21;
			this.PictureBox25.Click += this.PictureBox25_Click;
			//
			//Button26
			//
			this.Button26.Location = new Point(0, 386);
			this.Button26.Name = "Button26";
			this.Button26.Size = new Size(50, 23);
			this.Button26.TabIndex = 105;
			this.Button26.Text = "CIB";
			this.ToolTip1.SetToolTip(this.Button26, "Cliquer sur ORIGINE LIGNE à projeter");
			this.Button26.Click += this.Button26_Click;
			//
			//PictureBox26
			//
			this.PictureBox26.BackColor = Color.FromArgb(102, 204, 204);
			this.PictureBox26.Location = new Point(536, 8);
			this.PictureBox26.Name = "PictureBox26";
			this.PictureBox26.Size = new Size(20, 20);
			this.PictureBox26.TabIndex = 22;
			this.PictureBox26.Click += this.PictureBox26_Click;
			//
			//Button27
			//
			this.Button27.Location = new Point(52, 386);
			this.Button27.Name = "Button27";
			this.Button27.Size = new Size(50, 23);
			this.Button27.TabIndex = 106;
			this.Button27.Text = "PSP";
			this.ToolTip1.SetToolTip(this.Button27, "Cliquer sur 1er point du PLAN CIBLE");
			this.Button27.Click += this.Button27_Click;
			//
			//PictureBox27
			//
			this.PictureBox27.BackColor = Color.FromArgb(51, 51, 51);
			this.PictureBox27.Location = new Point(560, 8);
			this.PictureBox27.Name = "PictureBox27";
			this.PictureBox27.Size = new Size(20, 20);
			this.PictureBox27.TabIndex = 23;
			this.PictureBox27.Click += this.PictureBox27_Click;
			//
			//Button28
			//
			this.Button28.Location = new Point(0, 411);
			this.Button28.Name = "Button28";
			this.Button28.Size = new Size(50, 23);
			this.Button28.TabIndex = 107;
			this.Button28.Text = "PSL";
			this.ToolTip1.SetToolTip(this.Button28, "Cliquer sur ORIGINE de la LIGNE CIBLE");
			this.Button28.Click += this.Button28_Click;
			//
			//PictureBox28
			//
			this.PictureBox28.BackColor = Color.FromArgb(204, 0, 0);
			this.PictureBox28.Location = new Point(584, 8);
			this.PictureBox28.Name = "PictureBox28";
			this.PictureBox28.Size = new Size(20, 20);
			this.PictureBox28.TabIndex = 24;
			this.PictureBox28.Click += this.PictureBox28_Click;
			//
			//Button29
			//
			this.Button29.Location = new Point(52, 411);
			this.Button29.Name = "Button29";
			this.Button29.Size = new Size(50, 23);
			this.Button29.TabIndex = 108;
			this.Button29.Text = "PHL";
			this.ToolTip1.SetToolTip(this.Button29, "Cliquer sur ORIGINE de la LIGNE CIBLE");
			this.Button29.Click += this.Button29_Click;
			//
			//PictureBox29
			//
			this.PictureBox29.BackColor = Color.FromArgb(76, 153, 0);
			this.PictureBox29.Location = new Point(608, 8);
			this.PictureBox29.Name = "PictureBox29";
			this.PictureBox29.Size = new Size(20, 20);
			this.PictureBox29.TabIndex = 25;
			this.PictureBox29.Click += this.PictureBox29_Click;
			//
			//Button30
			//
			this.Button30.Location = new Point(0, 436);
			this.Button30.Name = "Button30";
			this.Button30.Size = new Size(50, 23);
			this.Button30.TabIndex = 109;
			this.Button30.Text = "PVL";
			this.ToolTip1.SetToolTip(this.Button30, "Cliquer sur ORIGINE de la LIGNE CIBLE");
			this.Button30.Click += this.Button30_Click;
			//
			//PictureBox30
			//
			this.PictureBox30.BackColor = Color.FromArgb(255, 127, 127);
			this.PictureBox30.Location = new Point(632, 8);
			this.PictureBox30.Name = "PictureBox30";
			this.PictureBox30.Size = new Size(20, 20);
			this.PictureBox30.TabIndex = 26;
			this.PictureBox30.Click += this.PictureBox30_Click;
			//
			//Button31
			//
			this.Button31.Location = new Point(52, 436);
			this.Button31.Name = "Button31";
			this.Button31.Size = new Size(50, 23);
			this.Button31.TabIndex = 110;
			this.Button31.Text = "IL";
			this.ToolTip1.SetToolTip(this.Button31, "Cliquer sur ORIGINE 1ère LIGNE");
			this.Button31.Click += this.Button31_Click;
			//
			//PictureBox31
			//
			this.PictureBox31.BackColor = Color.FromArgb(255, 127, 0);
			this.PictureBox31.Location = new Point(656, 8);
			this.PictureBox31.Name = "PictureBox31";
			this.PictureBox31.Size = new Size(20, 20);
			this.PictureBox31.TabIndex = 27;
			this.PictureBox31.Click += this.PictureBox31_Click;
			//
			//Button32
			//
			this.Button32.Location = new Point(0, 461);
			this.Button32.Name = "Button32";
			this.Button32.Size = new Size(50, 23);
			this.Button32.TabIndex = 111;
			this.Button32.Text = "PGP";
			this.ToolTip1.SetToolTip(this.Button32, "Cliquer sur SOMMET");
			this.Button32.Click += this.Button32_Click;
			//
			//PictureBox32
			//
			this.PictureBox32.BackColor = Color.FromArgb(204, 102, 0);
			this.PictureBox32.Location = new Point(8, 32);
			this.PictureBox32.Name = "PictureBox32";
			this.PictureBox32.Size = new Size(20, 20);
			this.PictureBox32.TabIndex = 28;
			this.PictureBox32.Click += this.PictureBox32_Click;
			//
			//Button33
			//
			this.Button33.Location = new Point(8, 35);
			this.Button33.Name = "Button33";
			this.Button33.Size = new Size(205, 23);
			this.Button33.TabIndex = 6;
			this.Button33.Text = "LIGNE pour modifier TYPE TRAIT";
			this.Button33.Click += this.Button33_Click;
			//
			//PictureBox33
			//
			this.PictureBox33.BackColor = Color.FromArgb(153, 76, 0);
			this.PictureBox33.Location = new Point(32, 32);
			this.PictureBox33.Name = "PictureBox33";
			this.PictureBox33.Size = new Size(20, 20);
			this.PictureBox33.TabIndex = 29;
			this.PictureBox33.Click += this.PictureBox33_Click;
			//
			//Button34
			//
			this.Button34.Location = new Point(217, 35);
			this.Button34.Name = "Button34";
			this.Button34.Size = new Size(186, 23);
			this.Button34.TabIndex = 7;
			this.Button34.Text = "LIGNE pour modifier COULEUR";
			this.Button34.Click += this.Button34_Click;
			//
			//PictureBox34
			//
			this.PictureBox34.BackColor = Color.FromArgb(153, 0, 153);
			this.PictureBox34.Location = new Point(56, 32);
			this.PictureBox34.Name = "PictureBox34";
			this.PictureBox34.Size = new Size(20, 20);
			this.PictureBox34.TabIndex = 30;
			this.PictureBox34.Click += this.PictureBox34_Click;
			//
			//Button35
			//
			this.Button35.Location = new Point(407, 35);
			this.Button35.Name = "Button35";
			this.Button35.Size = new Size(116, 23);
			this.Button35.TabIndex = 8;
			this.Button35.Text = "POINT à DEPLACER";
			this.Button35.Click += this.Button35_Click;
			//
			//PictureBox35
			//
			this.PictureBox35.BackColor = Color.FromArgb(127, 63, 63);
			this.PictureBox35.Location = new Point(80, 32);
			this.PictureBox35.Name = "PictureBox35";
			this.PictureBox35.Size = new Size(20, 20);
			this.PictureBox35.TabIndex = 31;
			this.PictureBox35.Click += this.PictureBox35_Click;
			//
			//Button36
			//
			this.Button36.Location = new Point(535, 8);
			this.Button36.Name = "Button36";
			this.Button36.Size = new Size(148, 23);
			this.Button36.TabIndex = 2;
			this.Button36.Text = "POINT EPURE à EFFACER";
			this.Button36.Click += this.Button36_Click;
			//
			//Panel36
			//
			this.Panel36.Controls.Add(this.GroupBox127);
			this.Panel36.Controls.Add(this.GroupBox138);
			this.Panel36.Controls.Add(this.GroupBox77);
			this.Panel36.Controls.Add(this.TextBox14);
			this.Panel36.Controls.Add(this.GroupBox78);
			this.Panel36.Controls.Add(this.Button250);
			this.Panel36.Controls.Add(this.Button253);
			this.Panel36.Controls.Add(this.Button254);
			this.Panel36.Controls.Add(this.Button255);
			this.Panel36.Controls.Add(this.Button260);
			this.Panel36.Controls.Add(this.Button262);
			this.Panel36.BorderStyle = BorderStyle.FixedSingle;
			this.Panel36.Location = new Point(104, 64);
			this.Panel36.Name = "Panel36";
			this.Panel36.Size = new Size(693, 566);
			this.Panel36.TabIndex = 112;
			this.Panel36.Visible = false;
			//
			//PictureBox36
			//
			this.PictureBox36.BorderStyle = BorderStyle.FixedSingle;
			this.PictureBox36.Location = new Point(92, 199);
			this.PictureBox36.Name = "PictureBox36";
			this.PictureBox36.Size = new Size(48, 48);
			this.PictureBox36.TabIndex = 13;
			//
			//Button37
			//
			this.Button37.Location = new Point(8, 84);
			this.Button37.Name = "Button37";
			this.Button37.Size = new Size(223, 23);
			this.Button37.TabIndex = 3;
			this.Button37.Text = "LIGNE, COTE ou POLYGONE à EFFACER";
			this.Button37.Click += this.Button37_Click;
			//
			//Button38
			//
			this.Button38.Location = new Point(52, 461);
			this.Button38.Name = "Button38";
			this.Button38.Size = new Size(50, 23);
			this.Button38.TabIndex = 113;
			this.Button38.Text = "PL";
			this.ToolTip1.SetToolTip(this.Button38, "Perpendiculaire à 1 ligne");
			this.Button38.Click += this.Button38_Click;
			//
			//Button39
			//
			this.Button39.Location = new Point(0, 486);
			this.Button39.Name = "Button39";
			this.Button39.Size = new Size(50, 23);
			this.Button39.TabIndex = 114;
			this.Button39.Text = "PLLH";
			this.ToolTip1.SetToolTip(this.Button39, "Parallèle à 1 ligne");
			this.Button39.Click += this.Button39_Click;
			//
			//Button40
			//
			this.Button40.Location = new Point(0, 586);
			this.Button40.Name = "Button40";
			this.Button40.Size = new Size(50, 23);
			this.Button40.TabIndex = 115;
			this.Button40.Text = "PLA";
			this.ToolTip1.SetToolTip(this.Button40, "Plaque quelconque");
			this.Button40.Click += this.Button40_Click;
			//
			//CheckBox40
			//
			this.CheckBox40.Location = new Point(325, 460);
			this.CheckBox40.Name = "CheckBox40";
			this.CheckBox40.Size = new Size(89, 20);
			this.CheckBox40.TabIndex = 19;
			this.CheckBox40.Text = "Traits fins";
			//
			//Button41
			//
			this.Button41.Location = new Point(52, 486);
			this.Button41.Name = "Button41";
			this.Button41.Size = new Size(50, 23);
			this.Button41.TabIndex = 116;
			this.Button41.Text = "PAP";
			this.ToolTip1.SetToolTip(this.Button41, "Point perpendiculaire/plan");
			this.Button41.Click += this.Button41_Click;
			//
			//Button42
			//
			this.Button42.Location = new Point(0, 511);
			this.Button42.Name = "Button42";
			this.Button42.Size = new Size(50, 23);
			this.Button42.TabIndex = 117;
			this.Button42.Text = "LIGNE à DUPLIQUER";
			this.ToolTip1.SetToolTip(this.Button42, "Cliquer sur LIGNE à DUPLIQUER");
			this.Button42.Click += this.Button42_Click;
			//
			//CheckBox42
			//
			this.CheckBox42.Location = new Point(418, 460);
			this.CheckBox42.Name = "CheckBox42";
			this.CheckBox42.Size = new Size(92, 20);
			this.CheckBox42.TabIndex = 20;
			this.CheckBox42.Text = "Couleurs 3D";
			//
			//Button43
			//
			this.Button43.Location = new Point(52, 511);
			this.Button43.Name = "Button43";
			this.Button43.Size = new Size(50, 23);
			this.Button43.TabIndex = 118;
			this.Button43.Text = "P14";
			this.Button43.Click += this.Button43_Click;
			//
			//Button44
			//
			this.Button44.Location = new Point(0, 536);
			this.Button44.Name = "Button44";
			this.Button44.Size = new Size(50, 23);
			this.Button44.TabIndex = 119;
			this.Button44.Text = "P23";
			this.Button44.Click += this.Button44_Click;
			//
			//Button45
			//
			this.Button45.Location = new Point(52, 536);
			this.Button45.Name = "Button45";
			this.Button45.Size = new Size(50, 23);
			this.Button45.TabIndex = 120;
			this.Button45.Text = "IN17";
			this.ToolTip1.SetToolTip(this.Button45, "Cliquer sur ORIGINE de la LIGNE");
			this.Button45.Click += this.Button45_Click;
			//
			//Button46
			//
			this.Button46.Location = new Point(0, 561);
			this.Button46.Name = "Button46";
			this.Button46.Size = new Size(50, 23);
			this.Button46.TabIndex = 121;
			this.Button46.Text = "IN18";
			this.ToolTip1.SetToolTip(this.Button46, "Cliquer sur CENTRE 1er CERCLE");
			this.Button46.Click += this.Button46_Click;
			//
			//Button47
			//
			this.Button47.Location = new Point(52, 561);
			this.Button47.Name = "Button47";
			this.Button47.Size = new Size(50, 23);
			this.Button47.TabIndex = 122;
			this.Button47.Text = "IN22";
			this.ToolTip1.SetToolTip(this.Button47, "Cliquer sur POINT DEPART TANGENTE");
			this.Button47.Click += this.Button47_Click;
			//
			//Button49
			//
			this.Button49.Location = new Point(52, 636);
			this.Button49.Name = "Button49";
			this.Button49.Size = new Size(50, 23);
			this.Button49.TabIndex = 123;
			this.Button49.Text = "Cercles";
			this.Button49.Click += this.Button49_Click;
			//
			//Button50
			//
			this.Button50.Location = new Point(0, 692);
			this.Button50.Name = "Button50";
			this.Button50.Size = new Size(50, 23);
			this.Button50.TabIndex = 124;
			this.Button50.Text = "CE6";
			this.ToolTip1.SetToolTip(this.Button50, "Cliquer sur CENTRE du CERCLE");
			this.Button50.Visible = false;
			//
			//Button51
			//
			this.Button51.Location = new Point(52, 692);
			this.Button51.Name = "Button51";
			this.Button51.Size = new Size(50, 23);
			this.Button51.TabIndex = 125;
			this.Button51.Text = "CE7";
			this.ToolTip1.SetToolTip(this.Button51, "Cliquer sur CENTRE du CERCLE");
			this.Button51.Visible = false;
			//
			//Button52
			//
			this.Button52.Location = new Point(0, 717);
			this.Button52.Name = "Button52";
			this.Button52.Size = new Size(50, 23);
			this.Button52.TabIndex = 126;
			this.Button52.Text = "CE8";
			this.ToolTip1.SetToolTip(this.Button52, "Cliquer sur CENTRE du CERCLE");
			this.Button52.Visible = false;
			//
			//Button53
			//
			this.Button53.Location = new Point(52, 717);
			this.Button53.Name = "Button53";
			this.Button53.Size = new Size(50, 23);
			this.Button53.TabIndex = 127;
			this.Button53.Text = "CE9";
			this.ToolTip1.SetToolTip(this.Button53, "Cliquer sur ORIGINE ARC");
			this.Button53.Visible = false;
			//
			//Button54
			//
			this.Button54.Location = new Point(0, 742);
			this.Button54.Name = "Button54";
			this.Button54.Size = new Size(50, 23);
			this.Button54.TabIndex = 128;
			this.Button54.Text = "CE10";
			this.ToolTip1.SetToolTip(this.Button54, "Cliquer sur ORIGINE ARC");
			this.Button54.Visible = false;
			//
			//RadioButton54
			//
			this.RadioButton54.Location = new Point(8, 144);
			this.RadioButton54.Name = "RadioButton54";
			this.RadioButton54.Size = new Size(183, 20);
			this.RadioButton54.TabIndex = 18;
			this.RadioButton54.Text = "Panne long. X";
			//
			//Button55
			//
			this.Button55.Location = new Point(52, 742);
			this.Button55.Name = "Button55";
			this.Button55.Size = new Size(50, 23);
			this.Button55.TabIndex = 129;
			this.Button55.Text = "CE11";
			this.ToolTip1.SetToolTip(this.Button55, "Cliquer sur ORIGINE ARC");
			this.Button55.Visible = false;
			//
			//RadioButton55
			//
			this.RadioButton55.Location = new Point(195, 144);
			this.RadioButton55.Name = "RadioButton55";
			this.RadioButton55.Size = new Size(133, 20);
			this.RadioButton55.TabIndex = 19;
			this.RadioButton55.Text = "Lisse SUD";
			//
			//Button56
			//
			this.Button56.Location = new Point(0, 767);
			this.Button56.Name = "Button56";
			this.Button56.Size = new Size(50, 23);
			this.Button56.TabIndex = 130;
			this.Button56.Text = "CE12";
			this.ToolTip1.SetToolTip(this.Button56, "Cliquer sur ORIGINE ARC");
			this.Button56.Visible = false;
			//
			//RadioButton56
			//
			this.RadioButton56.Location = new Point(332, 144);
			this.RadioButton56.Name = "RadioButton56";
			this.RadioButton56.Size = new Size(139, 20);
			this.RadioButton56.TabIndex = 20;
			this.RadioButton56.Text = "Lisse NORD";
			//
			//Button57
			//
			this.Button57.Location = new Point(52, 767);
			this.Button57.Name = "Button57";
			this.Button57.Size = new Size(50, 23);
			this.Button57.TabIndex = 131;
			this.Button57.Text = "CE4";
			this.ToolTip1.SetToolTip(this.Button57, "Cliquer sur CENTRE ARC");
			this.Button57.Visible = false;
			//
			//RadioButton57
			//
			this.RadioButton57.Location = new Point(475, 144);
			this.RadioButton57.Name = "RadioButton57";
			this.RadioButton57.Size = new Size(139, 20);
			this.RadioButton57.TabIndex = 21;
			this.RadioButton57.Text = "Montant SUD";
			//
			//Button58
			//
			this.Button58.Location = new Point(0, 792);
			this.Button58.Name = "Button58";
			this.Button58.Size = new Size(50, 23);
			this.Button58.TabIndex = 132;
			this.Button58.Text = "CE5";
			this.ToolTip1.SetToolTip(this.Button58, "Cliquer sur CENTRE du CERCLE");
			this.Button58.Visible = false;
			//
			//Button59
			//
			this.Button59.Location = new Point(747, 28);
			this.Button59.Name = "Button59";
			this.Button59.Size = new Size(66, 23);
			this.Button59.TabIndex = 1;
			this.Button59.Text = "< Rotation";
			//
			//Button60
			//
			this.Button60.Location = new Point(817, 28);
			this.Button60.Name = "Button60";
			this.Button60.Size = new Size(66, 23);
			this.Button60.TabIndex = 2;
			this.Button60.Text = "Rotation >";
			//
			//RadioButton60
			//
			this.RadioButton60.Location = new Point(8, 168);
			this.RadioButton60.Name = "RadioButton60";
			this.RadioButton60.Size = new Size(145, 20);
			this.RadioButton60.TabIndex = 22;
			this.RadioButton60.Text = "Montant NORD";
			//
			//Button61
			//
			this.Button61.Location = new Point(490, 2);
			this.Button61.Name = "Button61";
			this.Button61.Size = new Size(66, 23);
			this.Button61.TabIndex = 133;
			this.Button61.Text = "Tranches";
			this.Button61.Click += this.Button61_Click;
			//
			//Button62
			//
			this.Button62.Location = new Point(724, 2);
			this.Button62.Name = "Button62";
			this.Button62.Size = new Size(66, 23);
			this.Button62.TabIndex = 134;
			this.Button62.Text = "Modifier";
			this.Button62.Click += this.Button62_Click;
			//
			//RadioButton62
			//
			this.RadioButton62.Location = new Point(157, 168);
			this.RadioButton62.Name = "RadioButton62";
			this.RadioButton62.Size = new Size(158, 20);
			this.RadioButton62.TabIndex = 23;
			this.RadioButton62.Text = "Montant OUEST";
			//
			//Button63
			//
			this.Button63.Location = new Point(8, 47);
			this.Button63.Name = "Button63";
			this.Button63.Size = new Size(167, 23);
			this.Button63.TabIndex = 3;
			this.Button63.Text = "POINT de TRANCHE en PLAN";
			this.Button63.Click += this.Button63_Click;
			//
			//Button64
			//
			this.Button64.Location = new Point(179, 47);
			this.Button64.Name = "Button64";
			this.Button64.Size = new Size(135, 23);
			this.Button64.TabIndex = 4;
			this.Button64.Text = "POINT de NIVEAU BAS";
			this.Button64.Click += this.Button64_Click;
			//
			//Button65
			//
			this.Button65.Location = new Point(344, 117);
			this.Button65.Name = "Button65";
			this.Button65.Size = new Size(66, 23);
			this.Button65.TabIndex = 4;
			this.Button65.Text = "O K";
			this.Button65.Click += this.Button65_Click;
			//
			//Button66
			//
			this.Button66.Location = new Point(354, 346);
			this.Button66.Name = "Button66";
			this.Button66.Size = new Size(64, 23);
			this.Button66.TabIndex = 14;
			this.Button66.Text = "Rien";
			this.Button66.Click += this.Button66_Click;
			//
			//Button68
			//
			this.Button68.Location = new Point(8, 47);
			this.Button68.Name = "Button68";
			this.Button68.Size = new Size(198, 23);
			this.Button68.TabIndex = 3;
			this.Button68.Text = "POINT le PLUS PRET en TRANCHE";
			this.Button68.Click += this.Button68_Click;
			//
			//Button69
			//
			this.Button69.Location = new Point(8, 74);
			this.Button69.Name = "Button69";
			this.Button69.Size = new Size(214, 23);
			this.Button69.TabIndex = 4;
			this.Button69.Text = "POINT de TRANCHE LONGITUDINALE";
			this.Button69.Click += this.Button69_Click;
			//
			//Button71
			//
			this.Button71.Location = new Point(8, 47);
			this.Button71.Name = "Button71";
			this.Button71.Size = new Size(198, 23);
			this.Button71.TabIndex = 3;
			this.Button71.Text = "POINT le PLUS PRET en TRANCHE";
			this.Button71.Click += this.Button71_Click;
			//
			//RadioButton71
			//
			this.RadioButton71.Location = new Point(319, 168);
			this.RadioButton71.Name = "RadioButton71";
			this.RadioButton71.Size = new Size(145, 20);
			this.RadioButton71.TabIndex = 24;
			this.RadioButton71.Text = "Montant EST";
			//
			//Button72
			//
			this.Button72.Location = new Point(8, 74);
			this.Button72.Name = "Button72";
			this.Button72.Size = new Size(211, 23);
			this.Button72.TabIndex = 4;
			this.Button72.Text = "POINT de TRANCHE TRANSVERSALE";
			this.Button72.Click += this.Button72_Click;
			//
			//RadioButton72
			//
			this.RadioButton72.Location = new Point(76, 15);
			this.RadioButton72.Name = "RadioButton72";
			this.RadioButton72.Size = new Size(96, 20);
			this.RadioButton72.TabIndex = 15;
			this.RadioButton72.Text = "Sans pointillés";
			//
			//RadioButton73
			//
			this.RadioButton73.Location = new Point(6, 15);
			this.RadioButton73.Name = "RadioButton73";
			this.RadioButton73.Size = new Size(70, 20);
			this.RadioButton73.TabIndex = 16;
			this.RadioButton73.Text = "Pointillés";
			//
			//Button74
			//
			this.Button74.Location = new Point(648, 2);
			this.Button74.Name = "Button74";
			this.Button74.Size = new Size(72, 23);
			this.Button74.TabIndex = 135;
			this.Button74.Text = "Affichage";
			this.Button74.Click += this.Button74_Click;
			//
			//Button76
			//
			this.Button76.Location = new Point(794, 2);
			this.Button76.Name = "Button76";
			this.Button76.Size = new Size(79, 23);
			this.Button76.TabIndex = 136;
			this.Button76.Text = "Impression";
			this.Button76.Click += this.Button76_Click;
			//
			//GroupBox78
			//
			this.GroupBox78.Controls.Add(this.Label155);
			this.GroupBox78.Controls.Add(this.Label156);
			this.GroupBox78.Controls.Add(this.Button256);
			this.GroupBox78.Controls.Add(this.Button258);
			this.GroupBox78.Location = new Point(8, 279);
			this.GroupBox78.Name = "GroupBox78";
			this.GroupBox78.Size = new Size(337, 51);
			this.GroupBox78.TabIndex = 3;
			this.GroupBox78.Text = "Saisie";
			//
			//Button79
			//
			this.Button79.Location = new Point(314, 28);
			this.Button79.Name = "Button79";
			this.Button79.Size = new Size(84, 23);
			this.Button79.TabIndex = 137;
			this.Button79.Text = "Fin impr.";
			this.ToolTip1.SetToolTip(this.Button79, "c'est certainement que vous voulez mémoriser définitivement cette vue");
			this.Button79.Click += this.Button79_Click;
			//
			//Button80
			//
			this.Button80.Location = new Point(52, 586);
			this.Button80.Name = "Button80";
			this.Button80.Size = new Size(50, 23);
			this.Button80.TabIndex = 138;
			this.Button80.Text = "POLY";
			this.ToolTip1.SetToolTip(this.Button80, "Cliquer sur POINT du POLYGONE N°");
			this.Button80.Click += this.Button80_Click;
			//
			//Button81
			//
			this.Button81.Location = new Point(560, 2);
			this.Button81.Name = "Button81";
			this.Button81.Size = new Size(84, 23);
			this.Button81.TabIndex = 139;
			this.Button81.Text = "Plan quelc.";
			this.ToolTip1.SetToolTip(this.Button81, "Définir un nouveau plan");
			this.Button81.Click += this.Button81_Click;
			//
			//Button82
			//
			this.Button82.Location = new Point(232, 8);
			this.Button82.Name = "Button82";
			this.Button82.Size = new Size(66, 23);
			this.Button82.TabIndex = 3;
			this.Button82.Text = "O K";
			this.Button82.Click += this.Button82_Click;
			//
			//Button83
			//
			this.Button83.Location = new Point(302, 8);
			this.Button83.Name = "Button83";
			this.Button83.Size = new Size(160, 23);
			this.Button83.TabIndex = 4;
			this.Button83.Text = "Définir un nouveau plan";
			this.Button83.Click += this.Button83_Click;
			//
			//Button84
			//
			this.Button84.Location = new Point(8, 8);
			this.Button84.Name = "Button84";
			this.Button84.Size = new Size(214, 23);
			this.Button84.TabIndex = 0;
			this.Button84.Text = "LE POINT DE ROTATION DYNAMIQUE";
			this.Button84.Click += this.Button84_Click;
			//
			//Button85
			//
			this.Button85.Location = new Point(0, 661);
			this.Button85.Name = "Button85";
			this.Button85.Size = new Size(50, 23);
			this.Button85.TabIndex = 140;
			this.Button85.Text = "Murs";
			this.Button85.Click += this.Button85_Click;
			//
			//Button86
			//
			this.Button86.Location = new Point(0, 692);
			this.Button86.Name = "Button86";
			this.Button86.Size = new Size(50, 23);
			this.Button86.TabIndex = 141;
			this.Button86.Text = "MURPLA";
			this.ToolTip1.SetToolTip(this.Button86, "Murs à plat");
			this.Button86.Visible = false;
			//
			//Button87
			//
			this.Button87.Location = new Point(52, 692);
			this.Button87.Name = "Button87";
			this.Button87.Size = new Size(50, 23);
			this.Button87.TabIndex = 142;
			this.Button87.Text = "BAIE";
			this.ToolTip1.SetToolTip(this.Button87, "Baie dans mur");
			this.Button87.Visible = false;
			//
			//Button88
			//
			this.Button88.Location = new Point(0, 717);
			this.Button88.Name = "Button88";
			this.Button88.Size = new Size(50, 23);
			this.Button88.TabIndex = 143;
			this.Button88.Text = "PIG";
			this.ToolTip1.SetToolTip(this.Button88, "Cliquer sur 1er point du TOIT CIBLE");
			this.Button88.Visible = false;
			//
			//Button89
			//
			this.Button89.Location = new Point(52, 717);
			this.Button89.Name = "Button89";
			this.Button89.Size = new Size(50, 23);
			this.Button89.TabIndex = 144;
			this.Button89.Text = "ARASE";
			this.ToolTip1.SetToolTip(this.Button89, "Cliquer sur POINT à ARASER");
			this.Button89.Visible = false;
			//
			//Button90
			//
			this.Button90.Location = new Point(0, 742);
			this.Button90.Name = "Button90";
			this.Button90.Size = new Size(50, 23);
			this.Button90.TabIndex = 145;
			this.Button90.Text = "Button90";
			this.Button90.Visible = false;
			//
			//Button91
			//
			this.Button91.Location = new Point(527, 35);
			this.Button91.Name = "Button91";
			this.Button91.Size = new Size(66, 23);
			this.Button91.TabIndex = 9;
			this.Button91.Text = "Button91";
			this.Button91.Visible = false;
			this.Button91.Click += this.Button91_Click;
			//
			//Button92
			//
			this.Button92.Location = new Point(597, 35);
			this.Button92.Name = "Button92";
			this.Button92.Size = new Size(66, 23);
			this.Button92.TabIndex = 10;
			this.Button92.Text = "Button92";
			this.Button92.Visible = false;
			this.Button92.Click += this.Button92_Click;
			//
			//Button94
			//
			this.Button94.Location = new Point(8, 62);
			this.Button94.Name = "Button94";
			this.Button94.Size = new Size(66, 23);
			this.Button94.TabIndex = 11;
			this.Button94.Text = "Appliquer";
			this.Button94.Click += this.Button94_Click;
			//
			//Button95
			//
			this.Button95.Location = new Point(78, 62);
			this.Button95.Name = "Button95";
			this.Button95.Size = new Size(66, 23);
			this.Button95.TabIndex = 12;
			this.Button95.Text = "Appl. extr.";
			this.Button95.Click += this.Button95_Click;
			//
			//Button96
			//
			this.Button96.Location = new Point(148, 62);
			this.Button96.Name = "Button96";
			this.Button96.Size = new Size(66, 23);
			this.Button96.TabIndex = 13;
			this.Button96.Text = "Button96";
			this.Button96.Visible = false;
			this.Button96.Click += this.Button96_Click;
			//
			//Button97
			//
			this.Button97.Location = new Point(218, 62);
			this.Button97.Name = "Button97";
			this.Button97.Size = new Size(66, 23);
			this.Button97.TabIndex = 14;
			this.Button97.Text = "Button97";
			this.Button97.Visible = false;
			this.Button97.Click += this.Button97_Click;
			//
			//Button98
			//
			this.Button98.Location = new Point(288, 62);
			this.Button98.Name = "Button98";
			this.Button98.Size = new Size(192, 23);
			this.Button98.TabIndex = 15;
			this.Button98.Text = "EFFACER des POINTS et LIGNES";
			this.Button98.Click += this.Button98_Click;
			//
			//Button99
			//
			this.Button99.Location = new Point(484, 62);
			this.Button99.Name = "Button99";
			this.Button99.Size = new Size(66, 23);
			this.Button99.TabIndex = 16;
			this.Button99.Text = "Extrémités";
			this.Button99.Click += this.Button99_Click;
			//
			//Button100
			//
			this.Button100.Location = new Point(554, 62);
			this.Button100.Name = "Button100";
			this.Button100.Size = new Size(129, 23);
			this.Button100.TabIndex = 17;
			this.Button100.Text = "EFFACER des POINTS";
			this.Button100.Click += this.Button100_Click;
			//
			//Button101
			//
			this.Button101.Location = new Point(8, 89);
			this.Button101.Name = "Button101";
			this.Button101.Size = new Size(135, 23);
			this.Button101.TabIndex = 18;
			this.Button101.Text = "DEPLACER des POINTS";
			this.Button101.Click += this.Button101_Click;
			//
			//Button102
			//
			this.Button102.Location = new Point(147, 89);
			this.Button102.Name = "Button102";
			this.Button102.Size = new Size(198, 23);
			this.Button102.TabIndex = 19;
			this.Button102.Text = "DEPLACER des POINTS et LIGNES";
			this.Button102.Click += this.Button102_Click;
			//
			//Button103
			//
			this.Button103.Location = new Point(349, 89);
			this.Button103.Name = "Button103";
			this.Button103.Size = new Size(217, 23);
			this.Button103.TabIndex = 20;
			this.Button103.Text = "DEPLACER POINTS et EXTREMITES de";
			this.Button103.Click += this.Button103_Click;
			//
			//Button104
			//
			this.Button104.Location = new Point(0, 611);
			this.Button104.Name = "Button104";
			this.Button104.Size = new Size(50, 23);
			this.Button104.TabIndex = 146;
			this.Button104.Text = "PVPQ";
			this.ToolTip1.SetToolTip(this.Button104, "Cliquer sur 1er point du PLAN CIBLE");
			this.Button104.Click += this.Button104_Click;
			//
			//Button106
			//
			this.Button106.Location = new Point(8, 116);
			this.Button106.Name = "Button106";
			this.Button106.Size = new Size(135, 23);
			this.Button106.TabIndex = 21;
			this.Button106.Text = "Redécoupes EN COURS";
			this.Button106.Click += this.Button106_Click;
			//
			//Button107
			//
			this.Button107.Location = new Point(52, 611);
			this.Button107.Name = "Button107";
			this.Button107.Size = new Size(50, 23);
			this.Button107.TabIndex = 147;
			this.Button107.Text = "CO3D";
			this.ToolTip1.SetToolTip(this.Button107, "Cliquer sur 1er POINT");
			this.Button107.Click += this.Button107_Click;
			//
			//Button108
			//
			this.Button108.Location = new Point(235, 84);
			this.Button108.Name = "Button108";
			this.Button108.Size = new Size(72, 23);
			this.Button108.TabIndex = 4;
			this.Button108.Text = "Modifier trait";
			this.Button108.Click += this.Button108_Click;
			//
			//Button109
			//
			this.Button109.Location = new Point(430, 28);
			this.Button109.Name = "Button109";
			this.Button109.Size = new Size(84, 23);
			this.Button109.TabIndex = 148;
			this.Button109.Text = "LIGNE ou 1 COTE pour en PRENDRE";
			this.ToolTip1.SetToolTip(this.Button109, "Cliquer sur 1 LIGNE ou 1 COTE pour en PRENDRE la COULEUR");
			this.Button109.MouseHover += this.Button109_MouseHover;
			//
			//Button113
			//
			this.Button113.Anchor = AnchorStyles.Top | AnchorStyles.Right;
			this.Button113.Location = new Point(1136, 277);
			this.Button113.Name = "Button113";
			this.Button113.Size = new Size(112, 23);
			this.Button113.TabIndex = 149;
			this.Button113.Text = "Grille d'axes";
			this.Button113.Click += this.Button113_Click;
			//
			//Button114
			//
			this.Button114.Location = new Point(0, 261);
			this.Button114.Name = "Button114";
			this.Button114.Size = new Size(50, 23);
			this.Button114.TabIndex = 150;
			this.Button114.Text = "EXTREMITE de LIGNE pour y créer";
			this.ToolTip1.SetToolTip(this.Button114, "Cliquer sur 1 EXTREMITE de LIGNE pour y créer un POINT d'épure");
			this.Button114.Click += this.Button114_Click;
			//
			//Button124
			//
			this.Button124.Location = new Point(439, 233);
			this.Button124.Name = "Button124";
			this.Button124.Size = new Size(64, 23);
			this.Button124.TabIndex = 10;
			this.Button124.Text = "FIN";
			//
			//Button125
			//
			this.Button125.Location = new Point(507, 213);
			this.Button125.Name = "Button125";
			this.Button125.Size = new Size(72, 23);
			this.Button125.TabIndex = 11;
			this.Button125.Text = "Button125";
			this.Button125.Visible = false;
			this.Button125.Click += this.Button125_Click;
			//
			//Label153
			//
			this.Label153.Location = new Point(468, 140);
			this.Label153.Name = "Label153";
			this.Label153.Size = new Size(54, 16);
			this.Label153.TabIndex = 25;
			this.Label153.Text = "Départ X";
			//
			//Label155
			//
			this.Label155.Location = new Point(8, 20);
			this.Label155.Name = "Label155";
			this.Label155.Size = new Size(54, 16);
			this.Label155.TabIndex = 0;
			this.Label155.Text = "Barre N°";
			//
			//Label156
			//
			this.Label156.Location = new Point(66, 20);
			this.Label156.Name = "Label156";
			this.Label156.Size = new Size(54, 16);
			this.Label156.TabIndex = 1;
			this.Label156.Text = "Barre N°";
			//
			//Label158
			//
			this.Label158.Location = new Point(526, 140);
			this.Label158.Name = "Label158";
			this.Label158.Size = new Size(60, 16);
			this.Label158.TabIndex = 26;
			this.Label158.Text = "Arrivée X";
			//
			//Label159
			//
			this.Label159.Location = new Point(29, 92);
			this.Label159.Name = "Label159";
			this.Label159.Size = new Size(161, 16);
			this.Label159.TabIndex = 27;
			this.Label159.Text = "Haut panne / sur traverse";
			//
			//Button250
			//
			this.Button250.Location = new Point(349, 279);
			this.Button250.Name = "Button250";
			this.Button250.Size = new Size(64, 23);
			this.Button250.TabIndex = 4;
			this.Button250.Text = "Barre";
			this.Button250.Click += this.Button250_Click;
			//
			//Button251
			//
			this.Button251.Location = new Point(511, 460);
			this.Button251.Name = "Button251";
			this.Button251.Size = new Size(72, 23);
			this.Button251.TabIndex = 21;
			this.Button251.Text = "Aperçu liste";
			this.Button251.Click += this.Button251_Click;
			//
			//Button252
			//
			this.Button252.Location = new Point(144, 164);
			this.Button252.Name = "Button252";
			this.Button252.Size = new Size(120, 23);
			this.Button252.TabIndex = 28;
			this.Button252.Text = "BARRE DEPART";
			//
			//Button253
			//
			this.Button253.Location = new Point(417, 279);
			this.Button253.Name = "Button253";
			this.Button253.Size = new Size(129, 23);
			this.Button253.TabIndex = 5;
			this.Button253.Text = "POINT DEPART BARRE";
			this.Button253.Click += this.Button253_Click;
			//
			//Button254
			//
			this.Button254.Location = new Point(550, 279);
			this.Button254.Name = "Button254";
			this.Button254.Size = new Size(135, 23);
			this.Button254.TabIndex = 6;
			this.Button254.Text = "POINT ARRIVEE BARRE";
			this.Button254.Click += this.Button254_Click;
			//
			//Button255
			//
			this.Button255.Location = new Point(8, 334);
			this.Button255.Name = "Button255";
			this.Button255.Size = new Size(97, 23);
			this.Button255.TabIndex = 7;
			this.Button255.Text = "BARRE ARRIVEE";
			this.Button255.Click += this.Button255_Click;
			//
			//Button256
			//
			this.Button256.Location = new Point(124, 20);
			this.Button256.Name = "Button256";
			this.Button256.Size = new Size(129, 23);
			this.Button256.TabIndex = 2;
			this.Button256.Text = "SAISIR cet élément";
			//
			//Button257
			//
			this.Button257.Location = new Point(268, 164);
			this.Button257.Name = "Button257";
			this.Button257.Size = new Size(72, 23);
			this.Button257.TabIndex = 29;
			this.Button257.Text = "Annuler";
			//
			//Button258
			//
			this.Button258.Location = new Point(257, 20);
			this.Button258.Name = "Button258";
			this.Button258.Size = new Size(72, 23);
			this.Button258.TabIndex = 3;
			this.Button258.Text = "Inverser";
			//
			//Button259
			//
			this.Button259.Location = new Point(344, 164);
			this.Button259.Name = "Button259";
			this.Button259.Size = new Size(148, 23);
			this.Button259.TabIndex = 30;
			this.Button259.Text = "Dupliquer cette série";
			//
			//Button260
			//
			this.Button260.Location = new Point(109, 334);
			this.Button260.Name = "Button260";
			this.Button260.Size = new Size(64, 23);
			this.Button260.TabIndex = 8;
			this.Button260.Text = "Barres";
			this.Button260.Click += this.Button260_Click;
			//
			//Button261
			//
			this.Button261.Location = new Point(496, 164);
			this.Button261.Name = "Button261";
			this.Button261.Size = new Size(123, 23);
			this.Button261.TabIndex = 31;
			this.Button261.Text = "TRAVERSE suivante";
			//
			//Button262
			//
			this.Button262.Location = new Point(177, 334);
			this.Button262.Name = "Button262";
			this.Button262.Size = new Size(72, 23);
			this.Button262.TabIndex = 9;
			this.Button262.Text = "Vue pleine";
			//
			//PrintDocument1
			//
			this.PrintDocument1.PrintPage += this.PrintDocument1_PrintPage;
			//
			//MainMenu1
			//
			this.MainMenu1.MenuItems.AddRange(new MenuItem[] { this.MenuItem1, this.MenuItem17, this.MenuItem19, this.MenuItem59, this.MenuItem86, this.MenuItem30 });
			//
			//MenuItem1
			//
			this.MenuItem1.MenuItems.AddRange(new MenuItem[] { this.MenuItem3, this.MenuItem2, this.MenuItem6, this.MenuItem8, this.MenuItem55, this.MenuItem99, this.MenuItem18, this.MenuItem41, this.MenuItem22, this.MenuItem20, this.MenuItem42, this.MenuItem78 });
			this.MenuItem1.Text = "Fichier";
			//
			//MenuItem3
			//
			this.MenuItem3.Text = "Nouveau";
			//
			//MenuItem2
			//
			this.MenuItem2.Text = "Ouvrir...";
			//
			//MenuItem6
			//
			this.MenuItem6.Text = "Enregistrer sous...";
			//
			//MenuItem8
			//
			this.MenuItem8.Text = "-";
			//
			//MenuItem55
			//
			this.MenuItem55.Text = "Importer des blocs...";
			//
			//MenuItem99
			//
			this.MenuItem99.Text = "Créer un bloc...";
			//
			//MenuItem18
			//
			this.MenuItem18.Text = "-";
			//
			//MenuItem41
			//
			this.MenuItem41.Text = "Importer un DXF...";
			//
			//MenuItem22
			//
			this.MenuItem22.Text = "Exporter DXF R14";
			//
			//MenuItem20
			//
			this.MenuItem20.Text = "-";
			//
			//MenuItem42
			//
			this.MenuItem42.Text = "Créer un Objet3D fixe...";
			//
			//MenuItem78
			//
			this.MenuItem78.Text = "Animation client...";
			//
			//MenuItem17
			//
			this.MenuItem17.MenuItems.AddRange(new MenuItem[] { this.MenuItem11, this.MenuItem12, this.MenuItem32, this.MenuItem4, this.MenuItem7, this.MenuItem82, this.MenuItem79, this.MenuItem80, this.MenuItem81 });
			this.MenuItem17.Text = "Edition";
			//
			//MenuItem11
			//
			this.MenuItem11.Text = "Annuler";
			this.MenuItem11.Click += this.MenuItem11_Click;
			//
			//MenuItem12
			//
			this.MenuItem12.Text = "Rétablir";
			this.MenuItem12.Click += this.MenuItem12_Click;
			//
			//MenuItem32
			//
			this.MenuItem32.Text = "-";
			//
			//MenuItem4
			//
			this.MenuItem4.Text = "Déplacer l'ensemble...";
			this.MenuItem4.Click += this.MenuItem4_Click;
			//
			//MenuItem7
			//
			this.MenuItem7.Text = "Copier un bloc...";
			this.MenuItem7.Click += this.MenuItem7_Click;
			//
			//MenuItem82
			//
			this.MenuItem82.Text = "-";
			//
			//MenuItem79
			//
			this.MenuItem79.Text = "Sélectionner des barres";
			//
			//MenuItem80
			//
			this.MenuItem80.Text = "Sélectionner des barres (2)";
			//
			//MenuItem81
			//
			this.MenuItem81.Text = "Supprimer une barre";
			//
			//MenuItem19
			//
			this.MenuItem19.MenuItems.AddRange(new MenuItem[] { this.MenuItem15, this.MenuItem48, this.MenuItem40, this.MenuItem13, this.MenuItem14, this.MenuItem43, this.MenuItem16, this.MenuItem23, this.MenuItem45, this.MenuItem39, this.MenuItem54 });
			this.MenuItem19.Text = "Outils";
			//
			//MenuItem15
			//
			this.MenuItem15.Text = "Libellés cartouche...";
			//
			//MenuItem48
			//
			this.MenuItem48.Text = "État du projet";
			//
			//MenuItem40
			//
			this.MenuItem40.Text = "-";
			//
			//MenuItem13
			//
			this.MenuItem13.Text = "Stations laser...";
			this.MenuItem13.Click += this.MenuItem13_Click;
			//
			//MenuItem14
			//
			this.MenuItem14.Text = "Stations laser (fin)";
			this.MenuItem14.Click += this.MenuItem14_Click;
			//
			//MenuItem43
			//
			this.MenuItem43.Text = "-";
			//
			//MenuItem16
			//
			this.MenuItem16.Text = "Calculette";
			//
			//MenuItem23
			//
			this.MenuItem23.MenuItems.AddRange(new MenuItem[] { this.MenuItem24, this.MenuItem38, this.MenuItem76 });
			this.MenuItem23.Text = "Utilitaires";
			//
			//MenuItem24
			//
			this.MenuItem24.Text = "Modifier le catalogue";
			//
			//MenuItem38
			//
			this.MenuItem38.Text = "Vérifier les objets 3D";
			//
			//MenuItem76
			//
			this.MenuItem76.Text = "Quantitatif acier";
			//
			//MenuItem45
			//
			this.MenuItem45.Text = "-";
			//
			//MenuItem39
			//
			this.MenuItem39.Text = "Effacer tout le calepinage";
			//
			//MenuItem54
			//
			this.MenuItem54.Text = "Code maintenance...";
			this.MenuItem54.Click += this.MenuItem54_Click;
			//
			//MenuItem59
			//
			this.MenuItem59.MenuItems.AddRange(new MenuItem[] { this.MenuItem61, this.MenuItem62, this.MenuItem63, this.MenuItem67, this.MenuItem68, this.MenuItem60, this.MenuItem64 });
			this.MenuItem59.Text = "Macros";
			//
			//MenuItem61
			//
			this.MenuItem61.Text = "Bâtiment 2 pentes";
			//
			//MenuItem62
			//
			this.MenuItem62.Text = "Demi 2 pentes SUD";
			//
			//MenuItem63
			//
			this.MenuItem63.Text = "Demi 2 pentes NORD";
			//
			//MenuItem67
			//
			this.MenuItem67.Text = "Bâtiment appentis";
			//
			//MenuItem68
			//
			this.MenuItem68.Text = "Auvent";
			//
			//MenuItem60
			//
			this.MenuItem60.Text = "-";
			//
			//MenuItem64
			//
			this.MenuItem64.MenuItems.AddRange(new MenuItem[] { this.MenuItem65, this.MenuItem66 });
			this.MenuItem64.Text = "Macros ISICAL";
			//
			//MenuItem65
			//
			this.MenuItem65.Text = "2 pentes";
			//
			//MenuItem66
			//
			this.MenuItem66.Text = "Appentis";
			//
			//MenuItem86
			//
			this.MenuItem86.MenuItems.AddRange(new MenuItem[] { this.MenuItem87, this.MenuItem90, this.MenuItem88, this.MenuItem89 });
			this.MenuItem86.Text = "ISICAL";
			//
			//MenuItem87
			//
			this.MenuItem87.Text = "Décaler les n° de barres";
			//
			//MenuItem90
			//
			this.MenuItem90.Text = "Traits fins";
			//
			//MenuItem88
			//
			this.MenuItem88.Text = "-";
			//
			//MenuItem89
			//
			this.MenuItem89.Text = "Effacer tous les calculs ISICAL";
			//
			//MenuItem30
			//
			this.MenuItem30.MenuItems.AddRange(new MenuItem[] { this.MenuItem44, this.MenuItem29, this.MenuItem46, this.MenuItem47, this.MenuItem94, this.MenuItem21, this.MenuItem25, this.MenuItem70, this.MenuItem36, this.MenuItem49, this.MenuItem33, this.MenuItem69, this.MenuItem98, this.MenuItem97, this.MenuItem31, this.MenuItem77 });
			this.MenuItem30.Text = "Aide";
			//
			//MenuItem44
			//
			this.MenuItem44.Text = "Souris";
			//
			//MenuItem29
			//
			this.MenuItem29.Text = "Impression";
			//
			//MenuItem46
			//
			this.MenuItem46.Text = "Vues quelconques";
			//
			//MenuItem47
			//
			this.MenuItem47.Text = "Import / Export";
			//
			//MenuItem94
			//
			this.MenuItem94.Text = "Mémo compositions de vues";
			//
			//MenuItem21
			//
			this.MenuItem21.Text = "-";
			//
			//MenuItem25
			//
			this.MenuItem25.MenuItems.AddRange(new MenuItem[] { this.MenuItem85, this.MenuItem5, this.MenuItem71, this.MenuItem72, this.MenuItem73, this.MenuItem95, this.MenuItem92, this.MenuItem26, this.MenuItem27, this.MenuItem28, this.MenuItem91, this.MenuItem93 });
			this.MenuItem25.Text = "Manuels PDF";
			//
			//MenuItem85
			//
			this.MenuItem85.Text = "Manuel général";
			//
			//MenuItem5
			//
			this.MenuItem5.Text = "Objets 3D";
			//
			//MenuItem71
			//
			this.MenuItem71.Text = "Macros";
			//
			//MenuItem72
			//
			this.MenuItem72.Text = "Modélisation";
			//
			//MenuItem73
			//
			this.MenuItem73.Text = "Calepinage";
			//
			//MenuItem95
			//
			this.MenuItem95.Text = "Forme accessoire";
			//
			//MenuItem92
			//
			this.MenuItem92.Text = "Objets calepinage";
			//
			//MenuItem26
			//
			this.MenuItem26.Text = "Catalogue profils";
			//
			//MenuItem27
			//
			this.MenuItem27.Text = "Palette couleurs";
			//
			//MenuItem28
			//
			this.MenuItem28.Text = "Prisme démo";
			//
			//MenuItem91
			//
			this.MenuItem91.Text = "FAQ";
			//
			//MenuItem93
			//
			this.MenuItem93.Text = "Déversement Eurocode 3";
			//
			//MenuItem70
			//
			this.MenuItem70.MenuItems.AddRange(new MenuItem[] { this.MenuItem74, this.MenuItem75, this.MenuItem35, this.MenuItem84, this.MenuItem83 });
			this.MenuItem70.Text = "Manuels ISICAL";
			//
			//MenuItem74
			//
			this.MenuItem74.Text = "Géométries";
			//
			//MenuItem75
			//
			this.MenuItem75.Text = "Charges CM66";
			//
			//MenuItem35
			//
			this.MenuItem35.Text = "Charges Eurocode 1";
			//
			//MenuItem84
			//
			this.MenuItem84.Text = "Analyse CM66 / EC3";
			//
			//MenuItem83
			//
			this.MenuItem83.Text = "Sismique";
			//
			//MenuItem36
			//
			this.MenuItem36.MenuItems.AddRange(new MenuItem[] { this.MenuItem37, this.MenuItem50, this.MenuItem51, this.MenuItem52, this.MenuItem34, this.MenuItem56, this.MenuItem57, this.MenuItem58, this.MenuItem96 });
			this.MenuItem36.Text = "Vidéos";
			//
			//MenuItem37
			//
			this.MenuItem37.Text = "Prisme épure";
			//
			//MenuItem50
			//
			this.MenuItem50.Text = "Murs";
			//
			//MenuItem51
			//
			this.MenuItem51.Text = "Calepinage tôles";
			//
			//MenuItem52
			//
			this.MenuItem52.Text = "Calepinage détails";
			//
			//MenuItem34
			//
			this.MenuItem34.Text = "Ossature bâtiment";
			this.MenuItem34.Click += this.MenuItem34_Click;
			//
			//MenuItem56
			//
			this.MenuItem56.Text = "Ossature complexe";
			this.MenuItem56.Click += this.MenuItem56_Click;
			//
			//MenuItem57
			//
			this.MenuItem57.Text = "Aperçus ISICAL";
			//
			//MenuItem58
			//
			this.MenuItem58.Text = "Le défi";
			//
			//MenuItem96
			//
			this.MenuItem96.Text = "Vidéo test";
			//
			//MenuItem49
			//
			this.MenuItem49.Text = "-";
			//
			//MenuItem33
			//
			this.MenuItem33.Text = "Mises à jour";
			//
			//MenuItem69
			//
			this.MenuItem69.Text = "-";
			//
			//MenuItem98
			//
			this.MenuItem98.Text = "Présentation";
			//
			//MenuItem97
			//
			this.MenuItem97.Text = "-";
			//
			//MenuItem31
			//
			this.MenuItem31.Text = "À propos...";
			//
			//MenuItem77
			//
			this.MenuItem77.Text = "-";
			//
			//Form1
			//
			this.AutoScaleMode = AutoScaleMode.None;
			this.BackColor = Color.White;
			this.ClientSize = new Size(1250, 980);
			this.ControlBox = false;
			this.Controls.Add(this.Panel1);
			this.Controls.Add(this.StatusBar1);
			this.FormBorderStyle = FormBorderStyle.None;
			this.Location = new Point(0, 0);
			this.Menu = this.MainMenu1;
			this.Name = "Form1";
			this.ShowIcon = false;
			this.ShowInTaskbar = false;
			this.StartPosition = FormStartPosition.CenterParent;
			this.WindowState = FormWindowState.Maximized;
			this.GroupBox78.ResumeLayout(false);
			this.Panel36.ResumeLayout(false);
			this.GroupBox12.ResumeLayout(false);
			this.Panel11.ResumeLayout(false);
			this.GroupBox11.ResumeLayout(false);
			this.GroupBox10.ResumeLayout(false);
			this.Panel9.ResumeLayout(false);
			this.Panel8.ResumeLayout(false);
			this.Panel6.ResumeLayout(false);
			this.Panel5.ResumeLayout(false);
			this.Panel4.ResumeLayout(false);
			this.GroupBox129.ResumeLayout(false);
			this.GroupBox128.ResumeLayout(false);
			this.GroupBox77.ResumeLayout(false);
			this.GroupBox127.ResumeLayout(false);
			this.Panel62.ResumeLayout(false);
			this.GroupBox130.ResumeLayout(false);
			this.Panel61.ResumeLayout(false);
			this.GroupBox35.ResumeLayout(false);
			this.GroupBox34.ResumeLayout(false);
			this.GroupBox33.ResumeLayout(false);
			this.GroupBox32.ResumeLayout(false);
			this.GroupBox31.ResumeLayout(false);
			this.GroupBox30.ResumeLayout(false);
			this.GroupBox29.ResumeLayout(false);
			this.GroupBox76.ResumeLayout(false);
			this.GroupBox75.ResumeLayout(false);
			this.GroupBox65.ResumeLayout(false);
			this.GroupBox64.ResumeLayout(false);
			this.GroupBox63.ResumeLayout(false);
			this.GroupBox62.ResumeLayout(false);
			this.GroupBox60.ResumeLayout(false);
			this.GroupBox58.ResumeLayout(false);
			this.Panel33.ResumeLayout(false);
			this.GroupBox73.ResumeLayout(false);
			this.GroupBox124.ResumeLayout(false);
			this.GroupBox71.ResumeLayout(false);
			this.GroupBox70.ResumeLayout(false);
			this.Panel32.ResumeLayout(false);
			this.GroupBox119.ResumeLayout(false);
			this.Panel58.ResumeLayout(false);
			this.GroupBox118.ResumeLayout(false);
			this.GroupBox117.ResumeLayout(false);
			this.GroupBox116.ResumeLayout(false);
			this.GroupBox115.ResumeLayout(false);
			this.GroupBox114.ResumeLayout(false);
			this.GroupBox113.ResumeLayout(false);
			this.GroupBox112.ResumeLayout(false);
			this.GroupBox111.ResumeLayout(false);
			this.Panel57.ResumeLayout(false);
			this.GroupBox69.ResumeLayout(false);
			this.Panel31.ResumeLayout(false);
			this.Panel30.ResumeLayout(false);
			this.GroupBox68.ResumeLayout(false);
			this.GroupBox67.ResumeLayout(false);
			this.GroupBox66.ResumeLayout(false);
			this.Panel29.ResumeLayout(false);
			this.Panel28.ResumeLayout(false);
			this.Panel53.ResumeLayout(false);
			this.GroupBox107.ResumeLayout(false);
			this.Panel52.ResumeLayout(false);
			this.GroupBox106.ResumeLayout(false);
			this.GroupBox105.ResumeLayout(false);
			this.GroupBox74.ResumeLayout(false);
			this.GroupBox57.ResumeLayout(false);
			this.GroupBox56.ResumeLayout(false);
			this.Panel27.ResumeLayout(false);
			this.GroupBox55.ResumeLayout(false);
			this.Panel26.ResumeLayout(false);
			this.GroupBox54.ResumeLayout(false);
			this.GroupBox53.ResumeLayout(false);
			this.GroupBox52.ResumeLayout(false);
			this.Panel25.ResumeLayout(false);
			this.GroupBox51.ResumeLayout(false);
			this.GroupBox95.ResumeLayout(false);
			this.GroupBox94.ResumeLayout(false);
			this.Panel42.ResumeLayout(false);
			this.GroupBox93.ResumeLayout(false);
			this.GroupBox92.ResumeLayout(false);
			this.GroupBox61.ResumeLayout(false);
			this.Panel34.ResumeLayout(false);
			this.Panel18.ResumeLayout(false);
			this.Panel17.ResumeLayout(false);
			this.Panel16.ResumeLayout(false);
			this.Panel43.ResumeLayout(false);
			this.Panel15.ResumeLayout(false);
			this.Panel13.ResumeLayout(false);
			this.GroupBox25.ResumeLayout(false);
			this.GroupBox24.ResumeLayout(false);
			this.Panel12.ResumeLayout(false);
			this.GroupBox50.ResumeLayout(false);
			this.GroupBox49.ResumeLayout(false);
			this.GroupBox48.ResumeLayout(false);
			this.Panel24.ResumeLayout(false);
			this.Panel22.ResumeLayout(false);
			this.GroupBox42.ResumeLayout(false);
			this.GroupBox47.ResumeLayout(false);
			this.GroupBox46.ResumeLayout(false);
			this.GroupBox45.ResumeLayout(false);
			this.Panel41.ResumeLayout(false);
			this.Panel40.ResumeLayout(false);
			this.Panel39.ResumeLayout(false);
			this.GroupBox91.ResumeLayout(false);
			this.GroupBox90.ResumeLayout(false);
			this.GroupBox89.ResumeLayout(false);
			this.GroupBox88.ResumeLayout(false);
			this.Panel38.ResumeLayout(false);
			this.GroupBox72.ResumeLayout(false);
			this.Panel7.ResumeLayout(false);
			this.Panel10.ResumeLayout(false);
			this.Panel3.ResumeLayout(false);
			this.Panel2.ResumeLayout(false);
			this.GroupBox7.ResumeLayout(false);
			this.GroupBox6.ResumeLayout(false);
			this.GroupBox4.ResumeLayout(false);
			this.GroupBox3.ResumeLayout(false);
			this.GroupBox2.ResumeLayout(false);
			this.GroupBox1.ResumeLayout(false);
			this.GroupBox140.ResumeLayout(false);
			this.Panel37.ResumeLayout(false);
			this.GroupBox87.ResumeLayout(false);
			this.GroupBox85.ResumeLayout(false);
			this.GroupBox86.ResumeLayout(false);
			this.GroupBox84.ResumeLayout(false);
			this.GroupBox83.ResumeLayout(false);
			this.GroupBox82.ResumeLayout(false);
			this.GroupBox81.ResumeLayout(false);
			this.GroupBox138.ResumeLayout(false);
			this.GroupBox137.ResumeLayout(false);
			this.GroupBox136.ResumeLayout(false);
			this.GroupBox134.ResumeLayout(false);
			this.GroupBox135.ResumeLayout(false);
			this.GroupBox132.ResumeLayout(false);
			this.GroupBox133.ResumeLayout(false);
			this.GroupBox131.ResumeLayout(false);
			this.Panel14.ResumeLayout(false);
			this.GroupBox59.ResumeLayout(false);
			this.GroupBox44.ResumeLayout(false);
			this.Panel21.ResumeLayout(false);
			this.GroupBox43.ResumeLayout(false);
			this.GroupBox40.ResumeLayout(false);
			this.GroupBox39.ResumeLayout(false);
			this.GroupBox38.ResumeLayout(false);
			this.GroupBox37.ResumeLayout(false);
			this.Panel20.ResumeLayout(false);
			this.Panel19.ResumeLayout(false);
			this.GroupBox36.ResumeLayout(false);
			this.Panel1.ResumeLayout(false);
			this.Panel59.ResumeLayout(false);
			this.GroupBox123.ResumeLayout(false);
			this.GroupBox122.ResumeLayout(false);
			this.GroupBox121.ResumeLayout(false);
			this.GroupBox120.ResumeLayout(false);
			this.GroupBox110.ResumeLayout(false);
			this.Panel56.ResumeLayout(false);
			this.GroupBox109.ResumeLayout(false);
			this.GroupBox108.ResumeLayout(false);
			this.Panel55.ResumeLayout(false);
			this.Panel54.ResumeLayout(false);
			this.Panel35.ResumeLayout(false);
			this.GroupBox126.ResumeLayout(false);
			this.GroupBox125.ResumeLayout(false);
			this.Panel60.ResumeLayout(false);
			this.Panel51.ResumeLayout(false);
			this.Panel50.ResumeLayout(false);
			this.Panel49.ResumeLayout(false);
			this.GroupBox104.ResumeLayout(false);
			this.GroupBox103.ResumeLayout(false);
			this.GroupBox102.ResumeLayout(false);
			this.GroupBox101.ResumeLayout(false);
			this.Panel48.ResumeLayout(false);
			this.Panel47.ResumeLayout(false);
			this.Panel46.ResumeLayout(false);
			this.GroupBox100.ResumeLayout(false);
			this.GroupBox99.ResumeLayout(false);
			this.GroupBox98.ResumeLayout(false);
			this.GroupBox97.ResumeLayout(false);
			this.Panel45.ResumeLayout(false);
			this.GroupBox96.ResumeLayout(false);
			this.Panel44.ResumeLayout(false);
			this.ResumeLayout(false);
			this.PerformLayout();
		}

		private global::System.Windows.Forms.PictureBox _PictureBox1;
		internal Button Button2;
		internal Button Button3;
		internal Button Button13;
		internal Button Button14;
		internal Button Button15;
		internal Button Button16;
		internal Button Button17;
		internal Button Button18;
		internal Button Button19;
		internal Button Button20;
		internal Button Button21;
		internal Button Button23;
		internal Button Button24;
		internal Button Button25;
		internal Button Button26;
		internal Button Button27;
		internal Button Button28;
		internal Button Button29;
		internal Button Button30;
		internal Button Button31;
		internal Button Button32;
		internal Button Button33;
		internal Button Button34;
		internal Button Button35;
		internal Button Button36;
		internal Button Button37;
		internal Button Button38;
		internal Button Button39;
		internal Button Button40;
		internal Button Button41;
		internal Button Button42;
		internal Button Button43;
		internal Button Button44;
		internal Button Button45;
		internal Button Button46;
		internal Button Button47;
		internal Button Button49;
		internal Button Button61;
		internal Button Button62;
		internal Button Button63;
		internal Button Button64;
		internal Button Button65;
		internal Button Button66;
		internal Button Button68;
		internal Button Button69;
		internal Button Button71;
		internal Button Button72;
		internal Button Button74;
		internal Button Button76;
		internal Button Button79;
		internal Button Button80;
		internal Button Button81;
		internal Button Button82;
		internal Button Button84;
		internal Button Button85;
		internal Button Button91;
		internal Button Button92;
		internal Button Button94;
		internal Button Button95;
		internal Button Button96;
		internal Button Button97;
		internal Button Button98;
		internal Button Button99;
		internal Button Button100;
		internal Button Button101;
		internal Button Button102;
		internal Button Button103;
		internal Button Button104;
		internal Button Button106;
		internal Button Button107;
		internal Button Button108;
		internal Button Button113;
		internal Button Button114;
		internal Button Button125;
		internal Button Button250;
		internal Button Button251;
		internal Button Button253;
		internal Button Button254;
		internal Button Button255;
		internal Button Button260;
		internal MenuItem MenuItem4;
		internal MenuItem MenuItem7;
		internal MenuItem MenuItem13;
		internal MenuItem MenuItem14;
		internal MenuItem MenuItem34;
		internal MenuItem MenuItem54;
		internal MenuItem MenuItem56;
		internal PictureBox PictureBox2;
		internal PictureBox PictureBox3;
		internal PictureBox PictureBox5;
		internal PictureBox PictureBox6;
		internal PictureBox PictureBox7;
		internal PictureBox PictureBox8;
		internal PictureBox PictureBox9;
		internal PictureBox PictureBox10;
		internal PictureBox PictureBox11;
		internal PictureBox PictureBox12;
		internal PictureBox PictureBox13;
		internal PictureBox PictureBox14;
		internal PictureBox PictureBox15;
		internal PictureBox PictureBox17;
		internal PictureBox PictureBox18;
		internal PictureBox PictureBox20;
		internal PictureBox PictureBox21;
		internal PictureBox PictureBox22;
		internal PictureBox PictureBox23;
		internal PictureBox PictureBox24;
		internal PictureBox PictureBox25;
		internal PictureBox PictureBox26;
		internal PictureBox PictureBox27;
		internal PictureBox PictureBox28;
		internal PictureBox PictureBox29;
		internal PictureBox PictureBox30;
		internal PictureBox PictureBox31;
		internal PictureBox PictureBox32;
		internal PictureBox PictureBox33;
		internal PictureBox PictureBox34;
		internal GroupBox GroupBox5;
		internal GroupBox GroupBox8;
		internal GroupBox GroupBox9;
		internal GroupBox GroupBox13;
		internal GroupBox GroupBox14;
		internal GroupBox GroupBox15;
		internal PictureBox PictureBox35;
		internal GroupBox GroupBox16;
		internal Label LabelEchelle;
		internal Label LabelRatioImprime;
		internal Label LabelRatioEcri;
		internal Label LabelDivisions;
		internal GroupBox GroupBoxTekla;
		internal Label LabelTeklaMini;
		internal Label LabelDxfMini;
		internal GroupBox GroupBox17;
		internal GroupBox GroupBox18;
		internal GroupBox GroupBox20;
		internal GroupBox GroupBox21;
		internal GroupBox GroupBox22;
	}
}
