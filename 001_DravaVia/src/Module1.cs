/*
 * Starts the application and holds its shared state. Main chooses the install folder, sets the
 * feature flags and limits from OKbase, and forces a point decimal separator. It then loads the
 * catalogue into TableauDeStruct and runs Form1. The catalogue must be loaded after the separator
 * change, because its numbers are parsed with the current culture. The public static fields are
 * global state for other code to read and write, and a GDI BitBlt import is exposed with its copy
 * raster code.
 */
using System;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Security.Cryptography;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia;

internal static class Module1
{
    /// <summary>
    /// One catalogue record. chargercatalogue fills its fields in declaration order from thirteen
    /// consecutive lines of the catalogue file.
    /// </summary>
    public struct Poutre
    {
        public int numéro;

        public string nom;

        public double hauteur;

        public double largeur;

        public double ame;

        public double aile;

        public double poid;

        public double section;

        public double Ix;

        public double IxV;

        public double Yx;

        public double YxV;

        public double peinture;
    }

    public static string[] toutlesnumeros = new string[1501];

    public static bool NserieFait = true;

    public static bool InscriptionFaite;

    public static DESCryptoServiceProvider des;

    public static CryptoStream encStream;

    public static string numserie;

    public static string SerialNumber;

    public static string NomEntreprise;

    public static long ResteDemo;

    /// <summary>
    /// Catalogue table with 1001 slots. chargercatalogue fills indices 1 to 1000 and leaves index 0
    /// at its default value.
    /// </summary>
    public static Poutre[] TableauDeStruct = new Poutre[1001];

    /// <summary>
    /// Read once when the class is first used, so it holds the working directory at startup. Main
    /// derives dossinstal from it.
    /// </summary>
    public static string folder = Directory.GetCurrentDirectory();

    /// <summary>
    /// Folder that must contain catalo.dvy. It has to be set before chargercatalogue runs.
    /// </summary>
    public static string dossinstal;

    public static int Xtotpix;

    public static int Ytotpix;

    public static int mouseX1;

    public static int mouseY1;

    public static int mouseX2;

    public static int mouseY2;

    public static int mouseMoveX;

    public static int mouseMoveY;

    public static int mouseXav;

    public static int mouseYav;

    public static int MouseMo;

    public static int mouseX;

    public static int mouseY;

    public static Point PB1xy;

    public static Point PB1xyECRAN;

    public static int PBxyX;

    public static int PBxyY;

    public static int OKbase;

    public static int OKcalepi;

    public static int OKisical;

    public static int OKeurocode;

    public static int OKatom;

    public static int OKlaser;

    public static int LIMITob;

    public static int LIMITcalepi;

    public static int LIMITtole;

    public static int LIMITbarre;

    public static int LIMITnoeud;

    public static DateTime OKbaseDATE;

    public static DateTime OKDATE;

    public static string NomVersion;

    public static string NomVersionLu;

    public static string Taff1;

    public static string Tdate1;

    public static string Tnom1;

    public static string Tville1;

    public static int ChargesFait;

    public static int RegSis;

    public static int MacroCHA;

    public static int MacroCHAencours;

    public static int SismiqEnCours;

    public static int AltiSismiq;

    public static string RegSisDo;

    public static double TypVersant;

    public static string[] Tref = new string[11];

    public static string[] Hypodo = new string[101];

    public static string MsStyle;

    public static string MsTitre;

    public static string MsQuest;

    public static string MsInputSt;

    public static int MsNBt;

    public static int MsBtResu;

    public static int MsBtFocus;

    public static int MsDeci = 0;

    public static double MsInput;

    public static string[] MsBtLab = new string[11];

    public static string MsTitreSOS;

    [STAThread]
    public static void Main()
    {
        // Exact, case-sensitive comparison. A fixed install folder is used only when the program
        // starts from one specific folder; otherwise the working directory is the install folder.
        if (Operators.CompareString(Module1.folder, "C:\\Atom_vb\\DravaVia en cours\\bin", TextCompare: false) == 0)
        {
            Module1.dossinstal = "C:\\AtomEpur3d";
        }
        else
        {
            Module1.dossinstal = Module1.folder;
        }
        Module1.NomVersion = "Janv2026";
        // OKbase selects the mode. With 2, as set here, only the mode-2 blocks run: the flags get
        // 2, and the mode-1 expiry check and the mode-0 limits are skipped.
        Module1.OKbase = 2;
        if (Module1.OKbase == 1)
        {
            Module1.OKisical = 2;
            Module1.OKeurocode = 2;
            Module1.OKlaser = 2;
        }
        if (Module1.OKbase == 2)
        {
            Module1.OKisical = 2;
            Module1.OKeurocode = 2;
            Module1.OKlaser = 2;
        }
        // Mode 0 turns the optional features off and caps the counts. The same values are applied
        // further down when mode 1 has expired.
        if (Module1.OKbase == 0)
        {
            Module1.OKisical = 0;
            Module1.OKeurocode = 0;
            Module1.OKlaser = 0;
            Module1.LIMITcalepi = 10;
            Module1.LIMITtole = 1000;
            Module1.LIMITbarre = 500;
            Module1.LIMITob = 60;
            Module1.LIMITnoeud = 40;
        }
        Module1.OKbaseDATE = Conversions.ToDate("01/05/2022 12:00:00");
        Module1.OKDATE = Conversions.ToDate("01/06/2040 12:00:00");
        // Catalogue values are parsed with the current culture. A comma separator is therefore
        // replaced by a point on a cloned, writable copy of the culture before chargercatalogue
        // runs, so a line such as "12.5" reads as 12.5.
        string numberDecimalSeparator = Application.CurrentCulture.NumberFormat.NumberDecimalSeparator;
        if (Operators.CompareString(numberDecimalSeparator, ",", TextCompare: false) == 0)
        {
            CultureInfo currentCulture = (CultureInfo)Application.CurrentCulture.Clone();
            currentCulture.NumberFormat.NumberDecimalSeparator = ".";
            Application.CurrentCulture = currentCulture;
        }
        chargercatalogue();
        if (Module1.OKbase == 1)
        {
            DateTime now = DateTime.Now;
            // Mode 1 past OKbaseDATE drops to mode 0 with its limits. Otherwise it keeps full
            // access and only shows information messages.
            if (DateTime.Compare(now, Module1.OKbaseDATE) > 0)
            {
                Interaction.MsgBox("La version de 'Dorvivel " + Module1.NomVersion + " évaluation' est périmée... on passe en mode 'Dorvivel réduit...", MsgBoxStyle.Critical, "DORVIVEL :");
                Interaction.MsgBox("... téléchargez depuis le site 'www.dorvivel.example' une nouvelle version d'évaluation si disponible.", MsgBoxStyle.Information, "DORVIVEL :");
                Module1.OKbase = 0;
                Module1.OKisical = 0;
                Module1.OKeurocode = 0;
                Module1.OKlaser = 0;
                Module1.LIMITcalepi = 10;
                Module1.LIMITtole = 1000;
                Module1.LIMITbarre = 500;
                Module1.LIMITob = 60;
                Module1.LIMITnoeud = 40;
            }
            else
            {
                Interaction.MsgBox("Vous allez utiliser la version 'Dorvivel " + Module1.NomVersion + " évaluation ... pendant quelques mois ...", MsgBoxStyle.Information, "DORVIVEL :");
                Interaction.MsgBox("... vous avez accès à toutes les fonctions, avec la mention 'Version d'évaluation' sur les sorties.", MsgBoxStyle.Information, "DORVIVEL :");
            }
        }
        if (Module1.OKbase == 2)
        {
            // Mode 2 marks registration as done, with an empty company name.
            Module1.NomEntreprise = "";
            Module1.InscriptionFaite = true;
        }
        // Blocks until the main form closes, so Main returns only when the application exits.
        Application.Run(DravaVia.My.MyProject.Forms.Form1);
    }

    [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
    private static void chargercatalogue()
    {
        // Record index starts at 1, which leaves slot 0 of TableauDeStruct untouched.
        int num = 1;
        StreamReader streamReader = new StreamReader(Module1.dossinstal + "\\catalo.dvy");
        int num2;
        // Each record takes twenty lines: thirteen values in Poutre field order, then seven lines
        // that are read and discarded.
        do
        {
            string str = streamReader.ReadLine();
            Module1.TableauDeStruct[num].numéro = Conversions.ToInteger(str);
            str = streamReader.ReadLine();
            Module1.TableauDeStruct[num].nom = str;
            str = streamReader.ReadLine();
            Module1.TableauDeStruct[num].hauteur = Conversions.ToDouble(str);
            str = streamReader.ReadLine();
            Module1.TableauDeStruct[num].largeur = Conversions.ToDouble(str);
            str = streamReader.ReadLine();
            // Only this field's parse is guarded. A failure shows two messages about the decimal
            // separator and then ends the application.
            try
            {
                Module1.TableauDeStruct[num].ame = Conversions.ToDouble(str);
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Interaction.MsgBox("Il faut passer en mode décimal avec le POINT à la place de la VIRGULE !", MsgBoxStyle.Critical, "Mode DECIMAL");
                Interaction.MsgBox(" Cela se fait avec le PANNEAU de CONFIGURATION + OPTIONS REGIONALES + PERSONNALISER +  '.' à la place de  ','  + OK !", MsgBoxStyle.Information, "Mode DECIMAL");
                ProjectData.EndApp();
                ProjectData.ClearProjectError();
            }
            str = streamReader.ReadLine();
            Module1.TableauDeStruct[num].aile = Conversions.ToDouble(str);
            str = streamReader.ReadLine();
            Module1.TableauDeStruct[num].poid = Conversions.ToDouble(str);
            str = streamReader.ReadLine();
            Module1.TableauDeStruct[num].section = Conversions.ToDouble(str);
            str = streamReader.ReadLine();
            Module1.TableauDeStruct[num].Ix = Conversions.ToDouble(str);
            str = streamReader.ReadLine();
            Module1.TableauDeStruct[num].IxV = Conversions.ToDouble(str);
            str = streamReader.ReadLine();
            Module1.TableauDeStruct[num].Yx = Conversions.ToDouble(str);
            str = streamReader.ReadLine();
            Module1.TableauDeStruct[num].YxV = Conversions.ToDouble(str);
            str = streamReader.ReadLine();
            Module1.TableauDeStruct[num].peinture = Conversions.ToDouble(str);
            // These seven reads skip the rest of the record, so the next iteration starts on the
            // first line of the next record.
            str = streamReader.ReadLine();
            str = streamReader.ReadLine();
            str = streamReader.ReadLine();
            str = streamReader.ReadLine();
            str = streamReader.ReadLine();
            str = streamReader.ReadLine();
            str = streamReader.ReadLine();
            // Checked increment. After record 1000 the index becomes 1001 and the loop exits, so
            // exactly 1000 records are read.
            num = checked(num + 1);
            num2 = num;
        }
        while (num2 <= 1000);
        streamReader.Close();
    }

    /// <summary>
    /// Raster operation code for a straight source-to-destination copy, passed as dwRop to BitBlt.
    /// </summary>
    public const int SRCCOPY = 0x00CC0020;

    /// <summary>
    /// SetLastError lets callers read the Win32 error with Marshal.GetLastWin32Error when the call
    /// returns false.
    /// </summary>
    [DllImport("GDI32.DLL", EntryPoint = "BitBlt", CharSet = CharSet.Auto, SetLastError = true)]
    public static extern bool BitBlt(IntPtr hdcDest, int nXDest, int nYDest, int nWidth, int nHeight, IntPtr hdcSrc, int nXSrc, int nYSrc, int dwRop);
}
