using System;
using System.Diagnostics;
using System.Drawing;
using System.Drawing.Printing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace DravaVia
{
	public partial class Form1
	{
		private Button _Button1;
		private Button _Button4;
		private Button _Button5;
		private Button _Button6;
		private Button _Button7;
		private Button _Button8;
		private Button _Button9;
		private Button _Button10;
		private Button _Button11;
		private Button _Button12;
		private Button _Button22;
		private Button _Button50;
		private Button _Button51;
		private Button _Button52;
		private Button _Button53;
		private Button _Button54;
		private Button _Button55;
		private Button _Button56;
		private Button _Button57;
		private Button _Button58;
		private Button _Button59;
		private Button _Button60;
		private Button _Button75;
		private Button _Button83;
		private Button _Button86;
		private Button _Button87;
		private Button _Button88;
		private Button _Button89;
		private Button _Button90;
		private Button _Button93;
		private Button _Button109;
		private Button _Button124;
		private Button _Button129;
		private Button _Button136;
		private Button _Button137;
		private Button _Button138;
		private Button _Button139;
		private Button _Button140;
		private Button _Button141;
		private Button _Button142;
		private Button _Button143;
		private Button _Button144;
		private Button _Button145;
		private Button _Button146;
		private Button _Button147;
		private Button _Button148;
		private Button _Button149;
		private Button _Button150;
		private Button _Button151;
		private Button _Button152;
		private Button _Button153;
		private Button _Button154;
		private Button _Button155;
		private Button _Button157;
		private Button _Button158;
		private Button _Button159;
		private Button _Button160;
		private Button _Button161;
		private Button _Button162;
		private Button _Button163;
		private Button _Button164;
		private Button _Button165;
		private Button _Button166;
		private Button _Button167;
		private Button _Button168;
		private Button _Button169;
		private Button _Button170;
		private Button _Button171;
		private Button _Button172;
		private Button _Button173;
		private Button _Button174;
		private Button _Button175;
		private Button _Button176;
		private Button _Button177;
		private Button _Button178;
		private Button _Button179;
		private Button _Button180;
		private Button _Button181;
		private Button _Button182;
		private Button _Button183;
		private Button _Button184;
		private Button _Button185;
		private Button _Button186;
		private Button _Button187;
		private Button _Button188;
		private Button _Button189;
		private Button _Button190;
		private Button _Button191;
		private Button _Button192;
		private Button _Button193;
		private Button _Button194;
		private Button _Button195;
		private Button _Button196;
		private Button _Button197;
		private Button _Button198;
		private Button _Button199;
		private Button _Button200;
		private Button _Button201;
		private Button _Button202;
		private Button _Button203;
		private Button _Button204;
		private Button _Button205;
		private Button _Button206;
		private Button _Button207;
		private Button _Button208;
		private Button _Button209;
		private Button _Button210;
		private Button _Button211;
		private Button _Button212;
		private Button _Button213;
		private Button _Button214;
		private Button _Button215;
		private Button _Button216;
		private Button _Button217;
		private Button _Button218;
		private Button _Button219;
		private Button _Button220;
		private Button _Button221;
		private Button _Button222;
		private Button _Button223;
		private Button _Button224;
		private Button _Button225;
		private Button _Button226;
		private Button _Button227;
		private Button _Button228;
		private Button _Button229;
		private Button _Button230;
		private Button _Button231;
		private Button _Button232;
		private Button _Button233;
		private Button _Button234;
		private Button _Button235;
		private Button _Button236;
		private Button _Button237;
		private Button _Button238;
		private Button _Button239;
		private Button _Button252;
		private Button _Button256;
		private Button _Button257;
		private Button _Button258;
		private Button _Button259;
		private Button _Button261;
		private Button _Button262;
		private Button _Button265;
		private Button _Button266;
		private Button _Button267;
		private Button _Button268;
		private Button _Button269;
		private Button _Button270;
		private Button _Button271;
		private Button _Button272;
		private Button _Button273;
		private Button _Button274;
		private Button _Button275;
		private Button _Button276;
		private Button _Button277;
		private Button _Button279;
		private Button _Button280;
		private Button _Button281;
		private Button _Button282;
		private Button _Button283;
		private Button _Button297;
		private Button _Button298;
		private Button _Button299;
		private Button _Button300;
		private Button _Button301;
		private Button _Button302;
		private Button _Button303;
		private Button _Button304;
		private Button _Button305;
		private Button _Button306;
		private Button _Button307;
		private Button _Button308;
		private Button _Button309;
		private Button _Button310;
		private Button _Button311;
		private Button _Button312;
		private Button _Button313;
		private Button _Button314;
		private Button _Button315;
		private Button _Button316;
		private Button _Button317;
		private Button _Button318;
		private Button _Button319;
		private Button _Button320;
		private Button _Button321;
		private Button _Button322;
		private Button _Button323;
		private Button _Button324;
		private Button _Button325;
		private Button _Button326;
		private Button _Button327;
		private Button _Button328;
		private Button _Button329;
		private Button _Button330;
		private Button _Button331;
		private Button _Button332;
		private Button _Button333;
		private Button _Button334;
		private Button _Button335;
		private Button _Button336;
		private Button _Button337;
		private Button _Button338;
		private Button _Button339;
		private Button _Button340;
		private Button _Button341;
		private Button _Button342;
		private Button _Button343;
		private Button _Button344;
		private Button _Button345;
		private Button _Button346;
		private Button _Button347;
		private Button _Button348;
		private Button _Button349;
		private Button _Button350;
		private Button _Button351;
		private Button _Button352;
		private Button _Button353;
		private Button _Button354;
		private Button _Button355;
		private Button _Button356;
		private Button _Button357;
		private Button _Button358;
		private Button _Button359;
		private Button _Button360;
		private Button _Button361;
		private Button _Button362;
		private Button _Button363;
		private Button _Button364;
		private Button _Button365;
		private Button _Button366;
		private Button _Button367;
		private Button _Button368;
		private Button _Button369;
		private Button _Button370;
		private Button _Button371;
		private Button _Button372;
		private Button _Button373;
		private Button _Button374;
		private Button _Button375;
		private Button _Button376;
		private Button _Button377;
		private Button _Button378;
		private Button _Button379;
		private Button _Button380;
		private Button _Button381;
		private Button _Button382;
		private Button _Button383;
		private Button _Button384;
		private Button _Button385;
		private Button _Button386;
		private Button _Button387;
		private Button _Button388;
		private Button _Button389;
		private Button _Button390;
		private Button _Button391;
		private Button _Button392;
		private Button _Button393;
		private Button _Button394;
		private Button _Button395;
		private Button _Button396;
		private Button _Button397;
		private Button _Button398;
		private Button _Button399;
		private Button _Button400;
		private Button _Button401;
		private Button _Button402;
		private Button _Button403;
		private Button _Button404;
		private Button _Button405;
		private Button _Button406;
		private Button _Button407;
		private Button _Button408;
		private Button _Button409;
		private Button _Button410;
		private Button _Button411;
		private Button _Button412;
		private Button _Button413;
		private Button _Button414;
		private Button _Button415;
		private Button _Button416;
		private Button _Button417;
		private Button _Button418;
		private Button _Button419;
		private Button _Button420;
		private Button _Button421;
		private Button _Button422;
		private Button _Button423;
		private Button _Button424;
		private Button _Button425;
		private Button _Button426;
		private Button _Button427;
		private Button _Button428;
		private Button _Button429;
		private Button _Button430;
		private Button _Button431;
		private Button _Button432;
		private Button _Button433;
		private Button _Button434;
		private Button _Button435;
		private Button _Button436;
		private Button _Button437;
		private Button _Button438;
		private Button _Button439;
		private Button _Button440;
		private Button _Button441;
		private Button _Button442;
		private Button _Button443;
		private Button _Button444;
		private Button _Button445;
		private Button _Button446;
		private Button _Button447;
		private Button _Button448;
		private Button _Button449;
		private Button _Button450;
		private Button _Button451;
		private Button _Button452;
		private Button _Button453;
		private Button _Button454;
		private Button _Button455;
		private Button _Button456;
		private Button _Button457;
		private Button _Button458;
		private Button _Button459;
		private Button _Button460;
		private Button _Button461;
		private Button _Button462;
		private Button _Button463;
		private Button _Button464;
		private Button _Button465;
		private Button _Button466;
		private Button _Button467;
		private Button _Button469;
		private Button _Button470;
		private Button _Button471;
		private Button _Button472;
		private Button _Button473;
		private Button _Button474;
		private Button _Button475;
		private Button _Button476;
		private Button _Button477;
		private Button _Button478;
		private Button _Button479;
		private Button _Button480;
		private Button _Button481;
		private Button _Button482;
		private Button _Button483;
		private Button _Button484;
		private Button _Button485;
		private Button _Button486;
		private Button _Button487;
		private Button _Button488;
		private Button _Button489;
		private Button _Button490;
		private Button _Button491;
		private Button _Button492;
		private Button _Button493;
		private Button _Button494;
		private Button _Button495;
		private Button _Button496;
		private Button _Button497;
		private Button _Button498;
		private Button _Button499;
		private Button _Button500;
		private Button _Button501;
		private Button _Button502;
		private Button _Button503;
		private Button _Button504;
		private Button _Button505;
		private Button _Button506;
		private Button _Button507;
		private Button _Button508;
		private Button _Button509;
		private Button _Button510;
		private Button _Button511;
		private Button _Button512;
		private Button _Button513;
		private Button _Button514;
		private Button _Button515;
		private Button _Button516;
		private Button _Button517;
		private Button _Button518;
		private Button _Button519;
		private Button _Button520;
		private Button _Button521;
		private Button _Button522;
		private Button _Button523;
		private Button _Button524;
		private Button _Button525;
		private Button _Button526;
		private Button _Button527;
		private Button _Button528;
		private Button _Button529;
		private Button _Button530;
		private Button _Button531;
		private Button _Button532;
		private Button _Button533;
		private Button _Button534;
		private Button _Button535;
		private Button _Button536;
		private Button _Button537;
		private Button _Button538;
		private CheckBox _CheckBox1;
		private CheckBox _CheckBox2;
		private CheckBox _CheckBox3;
		private CheckBox _CheckBox4;
		private CheckBox _CheckBox5;
		private CheckBox _CheckBox7;
		private CheckBox _CheckBox8;
		private CheckBox _CheckBox9;
		private CheckBox _CheckBox10;
		private CheckBox _CheckBox16;
		private CheckBox _CheckBox17;
		private CheckBox _CheckBox18;
		private CheckBox _CheckBox19;
		private CheckBox _CheckBox20;
		private CheckBox _CheckBox40;
		private CheckBox _CheckBox42;
		private CheckBox _CheckBox43;
		private CheckBox _CheckBox44;
		private CheckBox _CheckBox47;
		private CheckBox _CheckBox48;
		private CheckBox _CheckBox49;
		private CheckBox _CheckBox52;
		private CheckBox _CheckBox53;
		private CheckBox _CheckBox54;
		private CheckBox _CheckBox55;
		private CheckBox _CheckBox56;
		private CheckBox _CheckBox57;
		private CheckBox _CheckBox58;
		private CheckBox _CheckBox59;
		private CheckBox _CheckBox60;
		private CheckBox _CheckBox61;
		private CheckBox _CheckBox62;
		private CheckBox _CheckBox63;
		private CheckBox _CheckBox64;
		private CheckBox _CheckBox65;
		private ComboBox _ComboBox1;
		private ComboBox _ComboBox2;
		private ComboBox _ComboBox3;
		private ComboBox _ComboBox4;
		private ComboBox _ComboBox5;
		private ComboBox _ComboBox6;
		private ComboBox _ComboBox7;
		private ComboBox _ComboBox8;
		private FolderBrowserDialog _FolderBrowserDialog1;
		private GroupBox _GroupBox1;
		private GroupBox _GroupBox2;
		private GroupBox _GroupBox3;
		private GroupBox _GroupBox4;
		private GroupBox _GroupBox10;
		private GroupBox _GroupBox11;
		private GroupBox _GroupBox12;
		private GroupBox _GroupBox29;
		private GroupBox _GroupBox30;
		private GroupBox _GroupBox31;
		private GroupBox _GroupBox32;
		private GroupBox _GroupBox33;
		private GroupBox _GroupBox34;
		private GroupBox _GroupBox35;
		private GroupBox _GroupBox42;
		private GroupBox _GroupBox45;
		private GroupBox _GroupBox46;
		private GroupBox _GroupBox47;
		private GroupBox _GroupBox48;
		private GroupBox _GroupBox49;
		private GroupBox _GroupBox50;
		private GroupBox _GroupBox51;
		private GroupBox _GroupBox52;
		private GroupBox _GroupBox53;
		private GroupBox _GroupBox54;
		private GroupBox _GroupBox55;
		private GroupBox _GroupBox56;
		private GroupBox _GroupBox57;
		private GroupBox _GroupBox58;
		private GroupBox _GroupBox59;
		private GroupBox _GroupBox60;
		private GroupBox _GroupBox61;
		private GroupBox _GroupBox62;
		private GroupBox _GroupBox66;
		private GroupBox _GroupBox67;
		private GroupBox _GroupBox68;
		private GroupBox _GroupBox69;
		private GroupBox _GroupBox70;
		private GroupBox _GroupBox71;
		private GroupBox _GroupBox72;
		private GroupBox _GroupBox73;
		private GroupBox _GroupBox78;
		private GroupBox _GroupBox81;
		private GroupBox _GroupBox82;
		private GroupBox _GroupBox83;
		private GroupBox _GroupBox84;
		private GroupBox _GroupBox85;
		private GroupBox _GroupBox86;
		private GroupBox _GroupBox87;
		private GroupBox _GroupBox92;
		private GroupBox _GroupBox93;
		private GroupBox _GroupBox94;
		private GroupBox _GroupBox95;
		private GroupBox _GroupBox96;
		private GroupBox _GroupBox97;
		private GroupBox _GroupBox98;
		private GroupBox _GroupBox99;
		private GroupBox _GroupBox100;
		private GroupBox _GroupBox101;
		private GroupBox _GroupBox102;
		private GroupBox _GroupBox103;
		private GroupBox _GroupBox104;
		private GroupBox _GroupBox105;
		private GroupBox _GroupBox106;
		private GroupBox _GroupBox107;
		private GroupBox _GroupBox108;
		private GroupBox _GroupBox109;
		private GroupBox _GroupBox110;
		private GroupBox _GroupBox111;
		private GroupBox _GroupBox112;
		private GroupBox _GroupBox113;
		private GroupBox _GroupBox114;
		private GroupBox _GroupBox115;
		private GroupBox _GroupBox116;
		private GroupBox _GroupBox117;
		private GroupBox _GroupBox118;
		private GroupBox _GroupBox119;
		private GroupBox _GroupBox120;
		private GroupBox _GroupBox121;
		private GroupBox _GroupBox122;
		private GroupBox _GroupBox123;
		private GroupBox _GroupBox124;
		private GroupBox _GroupBox125;
		private GroupBox _GroupBox126;
		private GroupBox _GroupBox130;
		private GroupBox _GroupBox131;
		private GroupBox _GroupBox132;
		private GroupBox _GroupBox133;
		private GroupBox _GroupBox134;
		private GroupBox _GroupBox135;
		private GroupBox _GroupBox136;
		private GroupBox _GroupBox137;
		private GroupBox _GroupBox138;
		private GroupBox _GroupBox140;
		private Label _Label1;
		private Label _Label11;
		private Label _Label20;
		private Label _Label21;
		private Label _Label22;
		private Label _Label23;
		private Label _Label35;
		private Label _Label38;
		private Label _Label39;
		private Label _Label40;
		private Label _Label41;
		private Label _Label42;
		private Label _Label43;
		private Label _Label44;
		private Label _Label45;
		private Label _Label46;
		private Label _Label47;
		private Label _Label48;
		private Label _Label50;
		private Label _Label58;
		private Label _Label59;
		private Label _Label60;
		private Label _Label61;
		private Label _Label62;
		private Label _Label63;
		private Label _Label64;
		private Label _Label65;
		private Label _Label66;
		private Label _Label67;
		private Label _Label68;
		private Label _Label69;
		private Label _Label70;
		private Label _Label71;
		private Label _Label72;
		private Label _Label73;
		private Label _Label74;
		private Label _Label75;
		private Label _Label78;
		private Label _Label79;
		private Label _Label80;
		private Label _Label81;
		private Label _Label82;
		private Label _Label83;
		private Label _Label84;
		private Label _Label85;
		private Label _Label86;
		private Label _Label87;
		private Label _Label88;
		private Label _Label89;
		private Label _Label90;
		private Label _Label91;
		private Label _Label92;
		private Label _Label93;
		private Label _Label94;
		private Label _Label95;
		private Label _Label96;
		private Label _Label97;
		private Label _Label98;
		private Label _Label99;
		private Label _Label100;
		private Label _Label101;
		private Label _Label102;
		private Label _Label103;
		private Label _Label104;
		private Label _Label105;
		private Label _Label106;
		private Label _Label107;
		private Label _Label108;
		private Label _Label109;
		private Label _Label110;
		private Label _Label111;
		private Label _Label112;
		private Label _Label113;
		private Label _Label114;
		private Label _Label115;
		private Label _Label116;
		private Label _Label117;
		private Label _Label118;
		private Label _Label119;
		private Label _Label120;
		private Label _Label121;
		private Label _Label122;
		private Label _Label123;
		private Label _Label124;
		private Label _Label125;
		private Label _Label126;
		private Label _Label127;
		private Label _Label128;
		private Label _Label129;
		private Label _Label130;
		private Label _Label131;
		private Label _Label132;
		private Label _Label133;
		private Label _Label134;
		private Label _Label135;
		private Label _Label136;
		private Label _Label137;
		private Label _Label153;
		private Label _Label155;
		private Label _Label156;
		private Label _Label158;
		private Label _Label159;
		private Label _Label162;
		private Label _Label163;
		private Label _Label164;
		private Label _Label165;
		private Label _Label166;
		private Label _Label167;
		private Label _Label168;
		private Label _Label169;
		private Label _Label170;
		private Label _Label171;
		private Label _Label172;
		private Label _Label179;
		private Label _Label182;
		private Label _Label195;
		private Label _Label196;
		private Label _Label197;
		private Label _Label198;
		private Label _Label199;
		private Label _Label200;
		private Label _Label201;
		private Label _Label202;
		private Label _Label203;
		private Label _Label204;
		private Label _Label205;
		private Label _Label206;
		private Label _Label207;
		private Label _Label208;
		private Label _Label209;
		private Label _Label210;
		private Label _Label211;
		private Label _Label212;
		private Label _Label213;
		private Label _Label214;
		private Label _Label215;
		private Label _Label216;
		private Label _Label217;
		private Label _Label218;
		private Label _Label219;
		private Label _Label220;
		private Label _Label221;
		private Label _Label222;
		private Label _Label223;
		private Label _Label224;
		private Label _Label225;
		private Label _Label226;
		private Label _Label227;
		private Label _Label228;
		private Label _Label229;
		private Label _Label230;
		private Label _Label231;
		private Label _Label232;
		private Label _Label233;
		private Label _Label234;
		private Label _Label235;
		private Label _Label236;
		private Label _Label237;
		private Label _Label238;
		private Label _Label239;
		private Label _Label240;
		private Label _Label241;
		private Label _Label242;
		private Label _Label243;
		private Label _Label244;
		private Label _Label245;
		private Label _Label246;
		private Label _Label247;
		private Label _Label248;
		private Label _Label249;
		private Label _Label250;
		private Label _Label251;
		private Label _Label252;
		private Label _Label253;
		private Label _Label254;
		private Label _Label255;
		private Label _Label256;
		private Label _Label257;
		private Label _Label258;
		private Label _Label259;
		private Label _Label260;
		private Label _Label261;
		private Label _Label262;
		private Label _Label263;
		private Label _Label264;
		private Label _Label265;
		private Label _Label266;
		private Label _Label267;
		private Label _Label268;
		private Label _Label269;
		private Label _Label270;
		private Label _Label271;
		private Label _Label272;
		private Label _Label273;
		private Label _Label274;
		private Label _Label275;
		private Label _Label276;
		private Label _Label277;
		private Label _Label278;
		private Label _Label279;
		private Label _Label280;
		private Label _Label281;
		private Label _Label282;
		private Label _Label283;
		private Label _Label284;
		private Label _Label285;
		private Label _Label286;
		private Label _Label287;
		private Label _Label288;
		private Label _Label289;
		private Label _Label290;
		private Label _Label291;
		private Label _Label292;
		private Label _Label293;
		private Label _Label294;
		private Label _Label295;
		private Label _Label296;
		private Label _Label297;
		private Label _Label298;
		private Label _Label299;
		private Label _Label300;
		private Label _Label301;
		private Label _Label302;
		private Label _Label303;
		private Label _Label304;
		private Label _Label305;
		private Label _Label306;
		private Label _Label307;
		private Label _Label308;
		private Label _Label309;
		private Label _Label310;
		private Label _Label311;
		private Label _Label312;
		private Label _Label313;
		private Label _Label314;
		private Label _Label315;
		private Label _Label316;
		private Label _Label318;
		private Label _Label320;
		private Label _Label328;
		private Label _Label329;
		private Label _Label330;
		private Label _Label331;
		private Label _Label332;
		private Label _Label333;
		private Label _Label334;
		private Label _Label335;
		private Label _Label336;
		private Label _Label337;
		private Label _Label338;
		private ListBox _ListBox1;
		private MainMenu _MainMenu1;
		private MenuItem _MenuItem1;
		private MenuItem _MenuItem2;
		private MenuItem _MenuItem3;
		private MenuItem _MenuItem5;
		private MenuItem _MenuItem6;
		private MenuItem _MenuItem8;
		private MenuItem _MenuItem11;
		private MenuItem _MenuItem12;
		private MenuItem _MenuItem15;
		private MenuItem _MenuItem17;
		private MenuItem _MenuItem19;
		private MenuItem _MenuItem21;
		private MenuItem _MenuItem22;
		private MenuItem _MenuItem23;
		private MenuItem _MenuItem24;
		private MenuItem _MenuItem25;
		private MenuItem _MenuItem26;
		private MenuItem _MenuItem27;
		private MenuItem _MenuItem28;
		private MenuItem _MenuItem29;
		private MenuItem _MenuItem30;
		private MenuItem _MenuItem31;
		private MenuItem _MenuItem33;
		private MenuItem _MenuItem35;
		private MenuItem _MenuItem36;
		private MenuItem _MenuItem37;
		private MenuItem _MenuItem38;
		private MenuItem _MenuItem39;
		private MenuItem _MenuItem40;
		private MenuItem _MenuItem41;
		private MenuItem _MenuItem42;
		private MenuItem _MenuItem43;
		private MenuItem _MenuItem44;
		private MenuItem _MenuItem45;
		private MenuItem _MenuItem46;
		private MenuItem _MenuItem47;
		private MenuItem _MenuItem48;
		private MenuItem _MenuItem49;
		private MenuItem _MenuItem50;
		private MenuItem _MenuItem51;
		private MenuItem _MenuItem52;
		private MenuItem _MenuItem55;
		private MenuItem _MenuItem57;
		private MenuItem _MenuItem58;
		private MenuItem _MenuItem59;
		private MenuItem _MenuItem60;
		private MenuItem _MenuItem61;
		private MenuItem _MenuItem62;
		private MenuItem _MenuItem63;
		private MenuItem _MenuItem64;
		private MenuItem _MenuItem65;
		private MenuItem _MenuItem66;
		private MenuItem _MenuItem67;
		private MenuItem _MenuItem68;
		private MenuItem _MenuItem69;
		private MenuItem _MenuItem70;
		private MenuItem _MenuItem71;
		private MenuItem _MenuItem72;
		private MenuItem _MenuItem73;
		private MenuItem _MenuItem74;
		private MenuItem _MenuItem75;
		private MenuItem _MenuItem76;
		private MenuItem _MenuItem77;
		private MenuItem _MenuItem78;
		private MenuItem _MenuItem79;
		private MenuItem _MenuItem80;
		private MenuItem _MenuItem81;
		private MenuItem _MenuItem82;
		private MenuItem _MenuItem84;
		private MenuItem _MenuItem85;
		private MenuItem _MenuItem86;
		private MenuItem _MenuItem87;
		private MenuItem _MenuItem88;
		private MenuItem _MenuItem89;
		private MenuItem _MenuItem90;
		private MenuItem _MenuItem91;
		private MenuItem _MenuItem92;
		private MenuItem _MenuItem93;
		private MenuItem _MenuItem94;
		private MenuItem _MenuItem95;
		private MenuItem _MenuItem96;
		private MenuItem _MenuItem97;
		private MenuItem _MenuItem98;
		private MenuItem _MenuItem99;
		private NumericUpDown _NumericUpDown1;
		private NumericUpDown _NumericUpDown2;
		private NumericUpDown _NumericUpDown7;
		private NumericUpDown _NumericUpDown8;
		private NumericUpDown _NumericUpDown9;
		private NumericUpDown _NumericUpDown15;
		private NumericUpDown _NumericUpDown17;
		private NumericUpDown _NumericUpDown19;
		private NumericUpDown _NumericUpDown20;
		private NumericUpDown _NumericUpDown21;
		private NumericUpDown _NumericUpDown22;
		private NumericUpDown _NumericUpDown23;
		private NumericUpDown _NumericUpDown25;
		private NumericUpDown _NumericUpDown31;
		private NumericUpDown _NumericUpDown32;
		private NumericUpDown _NumericUpDown33;
		private NumericUpDown _NumericUpDown34;
		private NumericUpDown _NumericUpDown35;
		private NumericUpDown _NumericUpDown36;
		private NumericUpDown _NumericUpDown37;
		private NumericUpDown _NumericUpDown38;
		private NumericUpDown _NumericUpDown39;
		private NumericUpDown _NumericUpDown40;
		private NumericUpDown _NumericUpDown41;
		private NumericUpDown _NumericUpDown42;
		private NumericUpDown _NumericUpDown43;
		private NumericUpDown _NumericUpDown44;
		private NumericUpDown _NumericUpDown45;
		private NumericUpDown _NumericUpDown46;
		private NumericUpDown _NumericUpDown47;
		private NumericUpDown _NumericUpDown48;
		private NumericUpDown _NumericUpDown49;
		private NumericUpDown _NumericUpDown50;
		private NumericUpDown _NumericUpDown51;
		private NumericUpDown _NumericUpDown53;
		private NumericUpDown _NumericUpDown54;
		private NumericUpDown _NumericUpDown55;
		private NumericUpDown _NumericUpDown56;
		private NumericUpDown _NumericUpDown57;
		private NumericUpDown _NumericUpDown58;
		private NumericUpDown _NumericUpDown59;
		private NumericUpDown _NumericUpDown60;
		private NumericUpDown _NumericUpDown73;
		private NumericUpDown _NumericUpDown83;
		private NumericUpDown _NumericUpDown84;
		private NumericUpDown _NumericUpDown85;
		private NumericUpDown _NumericUpDown86;
		private NumericUpDown _NumericUpDown87;
		private NumericUpDown _NumericUpDown88;
		private NumericUpDown _NumericUpDown89;
		private NumericUpDown _NumericUpDown90;
		private NumericUpDown _NumericUpDown91;
		private NumericUpDown _NumericUpDown92;
		private NumericUpDown _NumericUpDown93;
		private NumericUpDown _NumericUpDown94;
		private NumericUpDown _NumericUpDown95;
		private NumericUpDown _NumericUpDown96;
		private NumericUpDown _NumericUpDown97;
		private NumericUpDown _NumericUpDown98;
		private NumericUpDown _NumericUpDown99;
		private NumericUpDown _NumericUpDown100;
		private NumericUpDown _NumericUpDown101;
		private NumericUpDown _NumericUpDown102;
		private NumericUpDown _NumericUpDown103;
		private NumericUpDown _NumericUpDown104;
		private NumericUpDown _NumericUpDown105;
		private NumericUpDown _NumericUpDown106;
		private NumericUpDown _NumericUpDown107;
		private NumericUpDown _NumericUpDown108;
		private NumericUpDown _NumericUpDown109;
		private NumericUpDown _NumericUpDown110;
		private NumericUpDown _NumericUpDown111;
		private NumericUpDown _NumericUpDown112;
		private NumericUpDown _NumericUpDown113;
		private NumericUpDown _NumericUpDown114;
		private NumericUpDown _NumericUpDown115;
		private Panel _Panel1;
		private Panel _Panel4;
		private Panel _Panel5;
		private Panel _Panel6;
		private Panel _Panel8;
		private Panel _Panel9;
		private Panel _Panel11;
		private Panel _Panel14;
		private Panel _Panel22;
		private Panel _Panel24;
		private Panel _Panel25;
		private Panel _Panel26;
		private Panel _Panel27;
		private Panel _Panel28;
		private Panel _Panel29;
		private Panel _Panel30;
		private Panel _Panel31;
		private Panel _Panel32;
		private Panel _Panel33;
		private Panel _Panel34;
		private Panel _Panel36;
		private Panel _Panel37;
		private Panel _Panel42;
		private Panel _Panel43;
		private Panel _Panel44;
		private Panel _Panel45;
		private Panel _Panel46;
		private Panel _Panel47;
		private Panel _Panel48;
		private Panel _Panel49;
		private Panel _Panel50;
		private Panel _Panel51;
		private Panel _Panel52;
		private Panel _Panel53;
		private Panel _Panel54;
		private Panel _Panel55;
		private Panel _Panel56;
		private Panel _Panel57;
		private Panel _Panel58;
		private Panel _Panel59;
		private Panel _Panel60;
		private Panel _Panel61;
		private Panel _Panel62;
		private PictureBox _PictureBox4;
		private PictureBox _PictureBox36;
		private PictureBox _PictureBox50;
		private PictureBox _PictureBox51;
		private PictureBox _PictureBox52;
		private PictureBox _PictureBox53;
		private PictureBox _PictureBox54;
		private PictureBox _PictureBox55;
		private PictureBox _PictureBox56;
		private PictureBox _PictureBox57;
		private PictureBox _PictureBox59;
		private PictureBox _PictureBox60;
		private PictureBox _PictureBox61;
		private PictureBox _PictureBox62;
		private PictureBox _PictureBox63;
		private PictureBox _PictureBox64;
		private PictureBox _PictureBox65;
		private PictureBox _PictureBox66;
		private PictureBox _PictureBox67;
		private PictureBox _PictureBox69;
		private PictureBox _PictureBox81;
		private PictureBox _PictureBox82;
		private PictureBox _PictureBox83;
		private PictureBox _PictureBox84;
		private PictureBox _PictureBox87;
		private PictureBox _PictureBox88;
		private PictureBox _PictureBox89;
		private PictureBox _PictureBox90;
		private PictureBox _PictureBox91;
		private PictureBox _PictureBox92;
		private PrintDocument _PrintDocument2;
		private PrintDocument _PrintDocument6;
		private PrintDocument _PrintDocument7;
		private PrintDocument _PrintDocument13;
		private RadioButton _RadioButton2;
		private RadioButton _RadioButton9;
		private RadioButton _RadioButton12;
		private RadioButton _RadioButton13;
		private RadioButton _RadioButton17;
		private RadioButton _RadioButton18;
		private RadioButton _RadioButton22;
		private RadioButton _RadioButton23;
		private RadioButton _RadioButton39;
		private RadioButton _RadioButton40;
		private RadioButton _RadioButton41;
		private RadioButton _RadioButton42;
		private RadioButton _RadioButton43;
		private RadioButton _RadioButton44;
		private RadioButton _RadioButton45;
		private RadioButton _RadioButton46;
		private RadioButton _RadioButton47;
		private RadioButton _RadioButton49;
		private RadioButton _RadioButton50;
		private RadioButton _RadioButton51;
		private RadioButton _RadioButton52;
		private RadioButton _RadioButton54;
		private RadioButton _RadioButton55;
		private RadioButton _RadioButton56;
		private RadioButton _RadioButton57;
		private RadioButton _RadioButton58;
		private RadioButton _RadioButton59;
		private RadioButton _RadioButton60;
		private RadioButton _RadioButton61;
		private RadioButton _RadioButton62;
		private RadioButton _RadioButton63;
		private RadioButton _RadioButton64;
		private RadioButton _RadioButton65;
		private RadioButton _RadioButton66;
		private RadioButton _RadioButton67;
		private RadioButton _RadioButton68;
		private RadioButton _RadioButton71;
		private RadioButton _RadioButton72;
		private RadioButton _RadioButton73;
		private RadioButton _RadioButton74;
		private RadioButton _RadioButton75;
		private RadioButton _RadioButton76;
		private RadioButton _RadioButton77;
		private RadioButton _RadioButton78;
		private RadioButton _RadioButton79;
		private RadioButton _RadioButton80;
		private RadioButton _RadioButton81;
		private RadioButton _RadioButton82;
		private RadioButton _RadioButton83;
		private RadioButton _RadioButton84;
		private RadioButton _RadioButton85;
		private RadioButton _RadioButton86;
		private RadioButton _RadioButton87;
		private RadioButton _RadioButton88;
		private RadioButton _RadioButton89;
		private RadioButton _RadioButton90;
		private RadioButton _RadioButton91;
		private RadioButton _RadioButton92;
		private RadioButton _RadioButton93;
		private RadioButton _RadioButton94;
		private RadioButton _RadioButton95;
		private RadioButton _RadioButton96;
		private RadioButton _RadioButton97;
		private RadioButton _RadioButton98;
		private RadioButton _RadioButton99;
		private RadioButton _RadioButton100;
		private RadioButton _RadioButton101;
		private RadioButton _RadioButton102;
		private RadioButton _RadioButton106;
		private RadioButton _RadioButton107;
		private RadioButton _RadioButton108;
		private RadioButton _RadioButton109;
		private RadioButton _RadioButton110;
		private RadioButton _RadioButton111;
		private RadioButton _RadioButton112;
		private RadioButton _RadioButton113;
		private RadioButton _RadioButton114;
		private RadioButton _RadioButton115;
		private RadioButton _RadioButton116;
		private RadioButton _RadioButton117;
		private RadioButton _RadioButton118;
		private RadioButton _RadioButton119;
		private RadioButton _RadioButton120;
		private RadioButton _RadioButton121;
		private RadioButton _RadioButton122;
		private RadioButton _RadioButton123;
		private RadioButton _RadioButton124;
		private RadioButton _RadioButton125;
		private RadioButton _RadioButton126;
		private RadioButton _RadioButton127;
		private RadioButton _RadioButton129;
		private RadioButton _RadioButton130;
		private RadioButton _RadioButton131;
		private RadioButton _RadioButton132;
		private RadioButton _RadioButton133;
		private RadioButton _RadioButton134;
		private RadioButton _RadioButton135;
		private RadioButton _RadioButton136;
		private RadioButton _RadioButton137;
		private RadioButton _RadioButton138;
		private RadioButton _RadioButton139;
		private RadioButton _RadioButton140;
		private RadioButton _RadioButton141;
		private RadioButton _RadioButton160;
		private RadioButton _RadioButton161;
		private RadioButton _RadioButton162;
		private RadioButton _RadioButton163;
		private RadioButton _RadioButton164;
		private RadioButton _RadioButton165;
		private RadioButton _RadioButton167;
		private RichTextBox _RichTextBox1;
		private RichTextBox _RichTextBox2;
		private RichTextBox _RichTextBox3;
		private RichTextBox _RichTextBox4;
		private RichTextBox _RichTextBox5;
		private StatusBar _StatusBar1;
		private System.Drawing.Printing.PrintDocument _PrintDocument4;
		private System.Drawing.Printing.PrintDocument _PrintDocument5;
		private System.Drawing.Printing.PrintDocument _PrintDocument8;
		private System.Drawing.Printing.PrintDocument _PrintDocument9;
		private System.Drawing.Printing.PrintDocument _PrintDocument11;
		private System.Drawing.Printing.PrintDocument _PrintDocument12;
		private TextBox _TextBox2;
		private TextBox _TextBox3;
		private TextBox _TextBox4;
		private TextBox _TextBox5;
		private TextBox _TextBox6;
		private TextBox _TextBox8;
		private TextBox _TextBox9;
		private TextBox _TextBox10;
		private TextBox _TextBox11;
		private TextBox _TextBox12;
		private TextBox _TextBox13;
		private TextBox _TextBox14;
		private TextBox _TextBox15;
		private TextBox _TextBox17;
		private TextBox _TextBox18;
		private TextBox _TextBox19;
		private TextBox _TextBox20;
		private TextBox _TextBox21;
		private ToolTip _ToolTip1;

		internal virtual Button Button259
		{
			[DebuggerNonUserCode()]
			get { return _Button259; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button259_Click;
				if (_Button259 != null)
				{
					_Button259.Click -= value0;
				}
				_Button259 = value;
				if (_Button259 != null)
				{
					_Button259.Click += value0;
				}
			}
		}

		internal virtual Button Button257
		{
			[DebuggerNonUserCode()]
			get { return _Button257; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button257_Click;
				if (_Button257 != null)
				{
					_Button257.Click -= value0;
				}
				_Button257 = value;
				if (_Button257 != null)
				{
					_Button257.Click += value0;
				}
			}
		}

		internal virtual Label Label159
		{
			[DebuggerNonUserCode()]
			get { return _Label159; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_Label159 = value;
			}
		}

		internal virtual Button Button261
		{
			[DebuggerNonUserCode()]
			get { return _Button261; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button261_Click;
				if (_Button261 != null)
				{
					_Button261.Click -= value0;
				}
				_Button261 = value;
				if (_Button261 != null)
				{
					_Button261.Click += value0;
				}
			}
		}

		internal virtual Button Button252
		{
			[DebuggerNonUserCode()]
			get { return _Button252; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button252_Click;
				if (_Button252 != null)
				{
					_Button252.Click -= value0;
				}
				_Button252 = value;
				if (_Button252 != null)
				{
					_Button252.Click += value0;
				}
			}
		}

		internal virtual Label Label153
		{
			[DebuggerNonUserCode()]
			get { return _Label153; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_Label153 = value;
			}
		}

		internal virtual Label Label158
		{
			[DebuggerNonUserCode()]
			get { return _Label158; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_Label158 = value;
			}
		}

		internal virtual Panel Panel8
		{
			[DebuggerNonUserCode()]
			get { return _Panel8; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_Panel8 = value;
			}
		}

		internal virtual Button Button109
		{
			[DebuggerNonUserCode()]
			get { return _Button109; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button109_Click;
				if (_Button109 != null)
				{
					_Button109.Click -= value0;
				}
				_Button109 = value;
				if (_Button109 != null)
				{
					_Button109.Click += value0;
				}
			}
		}

		internal virtual ToolTip ToolTip1 { get { return _ToolTip1; } set { _ToolTip1 = value; } }

		internal virtual Button Button256
		{
			[DebuggerNonUserCode()]
			get { return _Button256; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button256_Click;
				if (_Button256 != null)
				{
					_Button256.Click -= value0;
				}
				_Button256 = value;
				if (_Button256 != null)
				{
					_Button256.Click += value0;
				}
			}
		}

		internal virtual Label Label155
		{
			[DebuggerNonUserCode()]
			get { return _Label155; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_Label155 = value;
			}
		}

		internal virtual Label Label156
		{
			[DebuggerNonUserCode()]
			get { return _Label156; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_Label156 = value;
			}
		}

		internal virtual Panel Panel9
		{
			[DebuggerNonUserCode()]
			get { return _Panel9; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_Panel9 = value;
			}
		}

		internal virtual Button Button59
		{
			[DebuggerNonUserCode()]
			get { return _Button59; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button59_Click;
				if (_Button59 != null)
				{
					_Button59.Click -= value0;
				}
				_Button59 = value;
				if (_Button59 != null)
				{
					_Button59.Click += value0;
				}
			}
		}

		internal virtual Button Button60
		{
			[DebuggerNonUserCode()]
			get { return _Button60; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button60_Click;
				if (_Button60 != null)
				{
					_Button60.Click -= value0;
				}
				_Button60 = value;
				if (_Button60 != null)
				{
					_Button60.Click += value0;
				}
			}
		}

		internal virtual Button Button124
		{
			[DebuggerNonUserCode()]
			get { return _Button124; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button124_Click;
				if (_Button124 != null)
				{
					_Button124.Click -= value0;
				}
				_Button124 = value;
				if (_Button124 != null)
				{
					_Button124.Click += value0;
				}
			}
		}

		internal virtual Button Button262
		{
			[DebuggerNonUserCode()]
			get { return _Button262; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button262_Click;
				if (_Button262 != null)
				{
					_Button262.Click -= value0;
				}
				_Button262 = value;
				if (_Button262 != null)
				{
					_Button262.Click += value0;
				}
			}
		}

		internal virtual Panel Panel5
		{
			[DebuggerNonUserCode()]
			get { return _Panel5; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_Panel5 = value;
			}
		}

		internal virtual Button Button258
		{
			[DebuggerNonUserCode()]
			get { return _Button258; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button258_Click;
				if (_Button258 != null)
				{
					_Button258.Click -= value0;
				}
				_Button258 = value;
				if (_Button258 != null)
				{
					_Button258.Click += value0;
				}
			}
		}

		internal virtual CheckBox CheckBox42
		{
			[DebuggerNonUserCode()]
			get { return _CheckBox42; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_CheckBox42 = value;
			}
		}

		internal virtual NumericUpDown NumericUpDown21
		{
			[DebuggerNonUserCode()]
			get { return _NumericUpDown21; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_NumericUpDown21 = value;
			}
		}

		internal virtual NumericUpDown NumericUpDown20
		{
			[DebuggerNonUserCode()]
			get { return _NumericUpDown20; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_NumericUpDown20 = value;
			}
		}

		internal virtual Panel Panel6
		{
			[DebuggerNonUserCode()]
			get { return _Panel6; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_Panel6 = value;
			}
		}

		internal virtual Button Button22
		{
			[DebuggerNonUserCode()]
			get { return _Button22; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button22_Click;
				if (_Button22 != null)
				{
					_Button22.Click -= value0;
				}
				_Button22 = value;
				if (_Button22 != null)
				{
					_Button22.Click += value0;
				}
			}
		}

		internal virtual Button Button50
		{
			[DebuggerNonUserCode()]
			get { return _Button50; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button50_Click;
				if (_Button50 != null)
				{
					_Button50.Click -= value0;
				}
				_Button50 = value;
				if (_Button50 != null)
				{
					_Button50.Click += value0;
				}
			}
		}

		internal virtual Button Button51
		{
			[DebuggerNonUserCode()]
			get { return _Button51; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button51_Click;
				if (_Button51 != null)
				{
					_Button51.Click -= value0;
				}
				_Button51 = value;
				if (_Button51 != null)
				{
					_Button51.Click += value0;
				}
			}
		}

		internal virtual Button Button52
		{
			[DebuggerNonUserCode()]
			get { return _Button52; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button52_Click;
				if (_Button52 != null)
				{
					_Button52.Click -= value0;
				}
				_Button52 = value;
				if (_Button52 != null)
				{
					_Button52.Click += value0;
				}
			}
		}

		internal virtual Button Button53
		{
			[DebuggerNonUserCode()]
			get { return _Button53; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button53_Click;
				if (_Button53 != null)
				{
					_Button53.Click -= value0;
				}
				_Button53 = value;
				if (_Button53 != null)
				{
					_Button53.Click += value0;
				}
			}
		}

		internal virtual Button Button54
		{
			[DebuggerNonUserCode()]
			get { return _Button54; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button54_Click;
				if (_Button54 != null)
				{
					_Button54.Click -= value0;
				}
				_Button54 = value;
				if (_Button54 != null)
				{
					_Button54.Click += value0;
				}
			}
		}

		internal virtual Button Button55
		{
			[DebuggerNonUserCode()]
			get { return _Button55; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button55_Click;
				if (_Button55 != null)
				{
					_Button55.Click -= value0;
				}
				_Button55 = value;
				if (_Button55 != null)
				{
					_Button55.Click += value0;
				}
			}
		}

		internal virtual Button Button56
		{
			[DebuggerNonUserCode()]
			get { return _Button56; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button56_Click;
				if (_Button56 != null)
				{
					_Button56.Click -= value0;
				}
				_Button56 = value;
				if (_Button56 != null)
				{
					_Button56.Click += value0;
				}
			}
		}

		internal virtual Button Button57
		{
			[DebuggerNonUserCode()]
			get { return _Button57; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button57_Click;
				if (_Button57 != null)
				{
					_Button57.Click -= value0;
				}
				_Button57 = value;
				if (_Button57 != null)
				{
					_Button57.Click += value0;
				}
			}
		}

		internal virtual Button Button58
		{
			[DebuggerNonUserCode()]
			get { return _Button58; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button58_Click;
				if (_Button58 != null)
				{
					_Button58.Click -= value0;
				}
				_Button58 = value;
				if (_Button58 != null)
				{
					_Button58.Click += value0;
				}
			}
		}

		internal virtual Button Button86
		{
			[DebuggerNonUserCode()]
			get { return _Button86; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button86_Click;
				if (_Button86 != null)
				{
					_Button86.Click -= value0;
				}
				_Button86 = value;
				if (_Button86 != null)
				{
					_Button86.Click += value0;
				}
			}
		}

		internal virtual Button Button87
		{
			[DebuggerNonUserCode()]
			get { return _Button87; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button87_Click;
				if (_Button87 != null)
				{
					_Button87.Click -= value0;
				}
				_Button87 = value;
				if (_Button87 != null)
				{
					_Button87.Click += value0;
				}
			}
		}

		internal virtual Button Button88
		{
			[DebuggerNonUserCode()]
			get { return _Button88; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button88_Click;
				if (_Button88 != null)
				{
					_Button88.Click -= value0;
				}
				_Button88 = value;
				if (_Button88 != null)
				{
					_Button88.Click += value0;
				}
			}
		}

		internal virtual Button Button89
		{
			[DebuggerNonUserCode()]
			get { return _Button89; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = Button89_Click;
				if (_Button89 != null)
				{
					_Button89.Click -= value0;
				}
				_Button89 = value;
				if (_Button89 != null)
				{
					_Button89.Click += value0;
				}
			}
		}

		internal virtual Button Button90
		{
			[DebuggerNonUserCode()]
			get { return _Button90; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_Button90 = value;
			}
		}

		internal virtual GroupBox GroupBox10
		{
			[DebuggerNonUserCode()]
			get { return _GroupBox10; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_GroupBox10 = value;
			}
		}

		internal virtual GroupBox GroupBox11
		{
			[DebuggerNonUserCode()]
			get { return _GroupBox11; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_GroupBox11 = value;
			}
		}

		internal virtual GroupBox GroupBox12
		{
			[DebuggerNonUserCode()]
			get { return _GroupBox12; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_GroupBox12 = value;
			}
		}

		internal virtual NumericUpDown NumericUpDown15
		{
			[DebuggerNonUserCode()]
			get { return _NumericUpDown15; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = NumericUpDown15_ValueChanged;
				if (_NumericUpDown15 != null)
				{
					_NumericUpDown15.ValueChanged -= value0;
				}
				_NumericUpDown15 = value;
				if (_NumericUpDown15 != null)
				{
					_NumericUpDown15.ValueChanged += value0;
				}
			}
		}

		internal virtual Panel Panel11
		{
			[DebuggerNonUserCode()]
			get { return _Panel11; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_Panel11 = value;
			}
		}

		internal virtual MenuItem MenuItem11
		{
			[DebuggerNonUserCode()]
			get { return _MenuItem11; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_MenuItem11 = value;
			}
		}

		internal virtual MenuItem MenuItem12
		{
			[DebuggerNonUserCode()]
			get { return _MenuItem12; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_MenuItem12 = value;
			}
		}

		internal virtual Panel Panel36
		{
			[DebuggerNonUserCode()]
			get { return _Panel36; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_Panel36 = value;
			}
		}

		internal virtual Panel Panel4
		{
			[DebuggerNonUserCode()]
			get { return _Panel4; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_Panel4 = value;
			}
		}

		internal virtual PictureBox PictureBox4
		{
			[DebuggerNonUserCode()]
			get { return _PictureBox4; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = PictureBox4_Click;
				if (_PictureBox4 != null)
				{
					_PictureBox4.Click -= value0;
				}
				_PictureBox4 = value;
				if (_PictureBox4 != null)
				{
					_PictureBox4.Click += value0;
				}
			}
		}

		internal virtual NumericUpDown NumericUpDown17
		{
			[DebuggerNonUserCode()]
			get { return _NumericUpDown17; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = NumericUpDown17_ValueChanged;
				if (_NumericUpDown17 != null)
				{
					_NumericUpDown17.ValueChanged -= value0;
				}
				_NumericUpDown17 = value;
				if (_NumericUpDown17 != null)
				{
					_NumericUpDown17.ValueChanged += value0;
				}
			}
		}

		internal virtual RadioButton RadioButton2
		{
			[DebuggerNonUserCode()]
			get { return _RadioButton2; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = RadioButton2_CheckedChanged;
				if (_RadioButton2 != null)
				{
					_RadioButton2.CheckedChanged -= value0;
				}
				_RadioButton2 = value;
				if (_RadioButton2 != null)
				{
					_RadioButton2.CheckedChanged += value0;
				}
			}
		}

		internal virtual GroupBox GroupBox78
		{
			[DebuggerNonUserCode()]
			get { return _GroupBox78; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_GroupBox78 = value;
			}
		}

		internal virtual RadioButton RadioButton54
		{
			[DebuggerNonUserCode()]
			get { return _RadioButton54; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = RadioButton54_CheckedChanged;
				if (_RadioButton54 != null)
				{
					_RadioButton54.CheckedChanged -= value0;
				}
				_RadioButton54 = value;
				if (_RadioButton54 != null)
				{
					_RadioButton54.CheckedChanged += value0;
				}
			}
		}

		internal virtual RadioButton RadioButton55
		{
			[DebuggerNonUserCode()]
			get { return _RadioButton55; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = RadioButton55_CheckedChanged;
				if (_RadioButton55 != null)
				{
					_RadioButton55.CheckedChanged -= value0;
				}
				_RadioButton55 = value;
				if (_RadioButton55 != null)
				{
					_RadioButton55.CheckedChanged += value0;
				}
			}
		}

		internal virtual RadioButton RadioButton56
		{
			[DebuggerNonUserCode()]
			get { return _RadioButton56; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = RadioButton56_CheckedChanged;
				if (_RadioButton56 != null)
				{
					_RadioButton56.CheckedChanged -= value0;
				}
				_RadioButton56 = value;
				if (_RadioButton56 != null)
				{
					_RadioButton56.CheckedChanged += value0;
				}
			}
		}

		internal virtual RadioButton RadioButton60
		{
			[DebuggerNonUserCode()]
			get { return _RadioButton60; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = RadioButton60_CheckedChanged;
				if (_RadioButton60 != null)
				{
					_RadioButton60.CheckedChanged -= value0;
				}
				_RadioButton60 = value;
				if (_RadioButton60 != null)
				{
					_RadioButton60.CheckedChanged += value0;
				}
			}
		}

		internal virtual RadioButton RadioButton57
		{
			[DebuggerNonUserCode()]
			get { return _RadioButton57; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = RadioButton57_CheckedChanged;
				if (_RadioButton57 != null)
				{
					_RadioButton57.CheckedChanged -= value0;
				}
				_RadioButton57 = value;
				if (_RadioButton57 != null)
				{
					_RadioButton57.CheckedChanged += value0;
				}
			}
		}

		internal virtual RadioButton RadioButton62
		{
			[DebuggerNonUserCode()]
			get { return _RadioButton62; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = RadioButton62_CheckedChanged;
				if (_RadioButton62 != null)
				{
					_RadioButton62.CheckedChanged -= value0;
				}
				_RadioButton62 = value;
				if (_RadioButton62 != null)
				{
					_RadioButton62.CheckedChanged += value0;
				}
			}
		}

		internal virtual RadioButton RadioButton71
		{
			[DebuggerNonUserCode()]
			get { return _RadioButton71; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = RadioButton71_CheckedChanged;
				if (_RadioButton71 != null)
				{
					_RadioButton71.CheckedChanged -= value0;
				}
				_RadioButton71 = value;
				if (_RadioButton71 != null)
				{
					_RadioButton71.CheckedChanged += value0;
				}
			}
		}

		internal virtual CheckBox CheckBox40
		{
			[DebuggerNonUserCode()]
			get { return _CheckBox40; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_CheckBox40 = value;
			}
		}

		internal virtual NumericUpDown NumericUpDown8
		{
			[DebuggerNonUserCode()]
			get { return _NumericUpDown8; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				KeyPressEventHandler value0 = NumericUpDown8_KeyPress;
				if (_NumericUpDown8 != null)
				{
					_NumericUpDown8.KeyPress -= value0;
				}
				_NumericUpDown8 = value;
				if (_NumericUpDown8 != null)
				{
					_NumericUpDown8.KeyPress += value0;
				}
			}
		}

		internal virtual NumericUpDown NumericUpDown7
		{
			[DebuggerNonUserCode()]
			get { return _NumericUpDown7; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = NumericUpDown7_ValueChanged;
				if (_NumericUpDown7 != null)
				{
					_NumericUpDown7.ValueChanged -= value0;
				}
				_NumericUpDown7 = value;
				if (_NumericUpDown7 != null)
				{
					_NumericUpDown7.ValueChanged += value0;
				}
			}
		}

		internal virtual NumericUpDown NumericUpDown9
		{
			[DebuggerNonUserCode()]
			get { return _NumericUpDown9; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = NumericUpDown9_ValueChanged;
				if (_NumericUpDown9 != null)
				{
					_NumericUpDown9.ValueChanged -= value0;
				}
				_NumericUpDown9 = value;
				if (_NumericUpDown9 != null)
				{
					_NumericUpDown9.ValueChanged += value0;
				}
			}
		}

		internal virtual ComboBox ComboBox1
		{
			[DebuggerNonUserCode()]
			get { return _ComboBox1; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = ComboBox1_SelectedIndexChanged;
				if (_ComboBox1 != null)
				{
					_ComboBox1.SelectedIndexChanged -= value0;
				}
				_ComboBox1 = value;
				if (_ComboBox1 != null)
				{
					_ComboBox1.SelectedIndexChanged += value0;
				}
			}
		}

		internal virtual PictureBox PictureBox36
		{
			[DebuggerNonUserCode()]
			get { return _PictureBox36; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_PictureBox36 = value;
			}
		}

		internal virtual Label Label20
		{
			[DebuggerNonUserCode()]
			get { return _Label20; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_Label20 = value;
			}
		}

		internal virtual Label Label21
		{
			[DebuggerNonUserCode()]
			get { return _Label21; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_Label21 = value;
			}
		}

		internal virtual Label Label22
		{
			[DebuggerNonUserCode()]
			get { return _Label22; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_Label22 = value;
			}
		}

		internal virtual Label Label23
		{
			[DebuggerNonUserCode()]
			get { return _Label23; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_Label23 = value;
			}
		}

		internal virtual RadioButton RadioButton9
		{
			[DebuggerNonUserCode()]
			get { return _RadioButton9; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = RadioButton9_CheckedChanged;
				if (_RadioButton9 != null)
				{
					_RadioButton9.CheckedChanged -= value0;
				}
				_RadioButton9 = value;
				if (_RadioButton9 != null)
				{
					_RadioButton9.CheckedChanged += value0;
				}
			}
		}

		internal virtual RadioButton RadioButton18
		{
			[DebuggerNonUserCode()]
			get { return _RadioButton18; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = RadioButton18_CheckedChanged;
				if (_RadioButton18 != null)
				{
					_RadioButton18.CheckedChanged -= value0;
				}
				_RadioButton18 = value;
				if (_RadioButton18 != null)
				{
					_RadioButton18.CheckedChanged += value0;
				}
			}
		}

		internal virtual RadioButton RadioButton17
		{
			[DebuggerNonUserCode()]
			get { return _RadioButton17; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = RadioButton17_CheckedChanged;
				if (_RadioButton17 != null)
				{
					_RadioButton17.CheckedChanged -= value0;
				}
				_RadioButton17 = value;
				if (_RadioButton17 != null)
				{
					_RadioButton17.CheckedChanged += value0;
				}
			}
		}

		internal virtual RadioButton RadioButton73
		{
			[DebuggerNonUserCode()]
			get { return _RadioButton73; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = RadioButton73_CheckedChanged;
				if (_RadioButton73 != null)
				{
					_RadioButton73.CheckedChanged -= value0;
				}
				_RadioButton73 = value;
				if (_RadioButton73 != null)
				{
					_RadioButton73.CheckedChanged += value0;
				}
			}
		}

		internal virtual RadioButton RadioButton72
		{
			[DebuggerNonUserCode()]
			get { return _RadioButton72; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = RadioButton72_CheckedChanged;
				if (_RadioButton72 != null)
				{
					_RadioButton72.CheckedChanged -= value0;
				}
				_RadioButton72 = value;
				if (_RadioButton72 != null)
				{
					_RadioButton72.CheckedChanged += value0;
				}
			}
		}

		internal virtual RadioButton RadioButton13
		{
			[DebuggerNonUserCode()]
			get { return _RadioButton13; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = RadioButton13_CheckedChanged;
				if (_RadioButton13 != null)
				{
					_RadioButton13.CheckedChanged -= value0;
				}
				_RadioButton13 = value;
				if (_RadioButton13 != null)
				{
					_RadioButton13.CheckedChanged += value0;
				}
			}
		}

		internal virtual RadioButton RadioButton12
		{
			[DebuggerNonUserCode()]
			get { return _RadioButton12; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value0 = RadioButton12_CheckedChanged;
				if (_RadioButton12 != null)
				{
					_RadioButton12.CheckedChanged -= value0;
				}
				_RadioButton12 = value;
				if (_RadioButton12 != null)
				{
					_RadioButton12.CheckedChanged += value0;
				}
			}
		}

		internal virtual Button Button83
		{
			[DebuggerNonUserCode()]
			get { return _Button83; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_Button83 = value;
			}
		}

		internal virtual NumericUpDown NumericUpDown23
		{
			[DebuggerNonUserCode()]
			get { return _NumericUpDown23; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_NumericUpDown23 = value;
			}
		}

		internal virtual NumericUpDown NumericUpDown22
		{
			[DebuggerNonUserCode()]
			get { return _NumericUpDown22; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_NumericUpDown22 = value;
			}
		}

		internal virtual CheckBox CheckBox5
		{
			[DebuggerNonUserCode()]
			get { return _CheckBox5; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_CheckBox5 = value;
			}
		}

		internal virtual NumericUpDown NumericUpDown19
		{
			[DebuggerNonUserCode()]
			get { return _NumericUpDown19; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_NumericUpDown19 = value;
			}
		}

		internal virtual RadioButton RadioButton22
		{
			[DebuggerNonUserCode()]
			get { return _RadioButton22; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_RadioButton22 = value;
			}
		}

		internal virtual TextBox TextBox14
		{
			[DebuggerNonUserCode()]
			get { return _TextBox14; }
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_TextBox14 = value;
			}
		}
	}
}
