/*
 * Builds a grid of axis lines for laying out a building by asking questions through the shared
 * MyMsgBox dialog, then adds each line segment as a row of the epu table. GrilleImplantation
 * collects the level, the Y positions of the longitudinal axes, the X positions of the transversal
 * axes and an optional overhang. Before each GrilleImplant call it sets the form fields x1, y1,
 * x2, y2 and q. Each dialog is driven by setting Module1.MsQuest, MsStyle and the button fields
 * before ShowDialog, then reading MsBtResu or MsInput afterwards. The row count epu1 is saved
 * first, so choosing Effacer at the end can reset it past every grid row.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Only the values "3D" and "PLAN" allow the grid to be built.
        /// </summary>
        private string typdess;
        /// <summary>
        /// Value of epu1 before any grid row is added; putting it back leaves the grid rows outside
        /// the counted table.
        /// </summary>
        private int epu1sos;
        /// <summary>
        /// Grid level, written as the Z of both ends of every segment; it is also preset as the
        /// answer the next time.
        /// </summary>
        private int NiGr;
        /// <summary>
        /// Length by which the outer ends of every axis are extended past the first and last axes;
        /// 0 draws no extensions.
        /// </summary>
        private int SlGr;
        /// <summary>
        /// Number of longitudinal (constant Y) axes, kept between 2 and 100 by the input loop.
        /// </summary>
        private int NGrL;
        private int NGrT;
        /// <summary>
        /// Y positions, used from index 1 and strictly increasing once entered.
        /// </summary>
        private double[] GrL;
        /// <summary>
        /// X positions, used from index 1 and strictly increasing once entered.
        /// </summary>
        private double[] GrT;

        /// <summary>
        /// Runs the whole question sequence and draws the grid; it returns without adding rows if
        /// the view is wrong or the user answers Non.
        /// </summary>
        private void GrilleImplantation()
        {
            Module1.MsTitre = " Grille d'axes pour implantation bâtiment ";
            My.MyProject.Forms.MyMsgBox.Text = Module1.MsTitre;

            if (!(typdess == "3D" | typdess == "PLAN"))
            {
                Module1.MsStyle = "3";
                Module1.MsQuest = "En vue 3D ou en PLAN uniquement !";
                My.MyProject.Forms.MyMsgBox.ShowDialog();
                return;
            }

            Module1.MsStyle = "0";
            Module1.MsQuest = " Création d'un système d'axes d'implantation d'un bâtiment :\n(" +
                              " plutôt placé dans le sens longitudinal )";
            Module1.MsNBt = 2;
            Module1.MsBtLab[1] = "Oui";
            Module1.MsBtLab[2] = "Non";
            Module1.MsBtFocus = 1;
            Module1.MsBtResu = 0;
            My.MyProject.Forms.MyMsgBox.ShowDialog();
            // Button 2 is Non.
            if (Module1.MsBtResu == 2)
            {
                PictureBox68.Visible = false;
                return;
            }

            PictureBox68.Visible = false;
            Module1.MsStyle = "3";

            Module1.MsQuest = " ATTENTION  ... TOUTES les COTES en Mm\n" +
                              "... et pas de valeurs bizarres.";
            My.MyProject.Forms.MyMsgBox.ShowDialog();
            Module1.MsStyle = "11";

            Module1.MsQuest = "NIVEAU de la grille ?";
            Module1.MsBtResu = 0;
            // The dialog reads MsInput as its starting value, so the previous level is offered
            // again.
            Module1.MsInput = NiGr;
            My.MyProject.Forms.MyMsgBox.ShowDialog();
            NiGr = (int)Math.Round(Module1.MsInput);

            Module1.MsQuest = "Nombre d'axes longitudinaux ?";
            do
            {
                Module1.MsBtResu = 0;
                Module1.MsInput = NGrL;
                My.MyProject.Forms.MyMsgBox.ShowDialog();
                NGrL = (int)Math.Round(Module1.MsInput);
            } while (NGrL < 2 | NGrL > 100);
            // Qdo lists the positions already accepted and is appended to each prompt.
            Qdo = "";
            for (i = 1; i <= NGrL; i++)
            {
                Module1.MsQuest = "Position Y de l'axe longitudinal n° " + i +
                                  " ?\n" + Qdo;
                while (true)
                {
                    Module1.MsBtResu = 0;
                    // Y input starts from 0 each time, while X input starts from the value already
                    // stored at that index.
                    Module1.MsInput = 0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    GrL[i] = Module1.MsInput;
                    // The first axis accepts any value; each later one must be strictly greater
                    // than the previous one. For example, after 0, entering 0 or -100 shows a
                    // warning and asks again.
                    if (i <= 1) break;
                    if (GrL[i] < GrL[i - 1])
                    {
                        Interaction.MsgBox("... saisir les valeurs Y dans l'ordre croissant !",
                            MsgBoxStyle.OkOnly,
                            " Grille d'axes pour implantation bâtiment ");
                    }
                    else if (GrL[i] == GrL[i - 1])
                    {
                        Interaction.MsgBox("... pas 2 fois de suite la même valeur !", MsgBoxStyle.OkOnly,
                            " Grille d'axes pour implantation bâtiment ");
                    }
                    else
                    {
                        break;
                    }
                }

                Qdo = Qdo + Conversions.ToString(GrL[i]) + "  ";
            }

            Module1.MsQuest = "Nombre d'axes TRANSVERSAUX ?\n( nombre de travées + un )";
            do
            {
                Module1.MsBtResu = 0;
                Module1.MsInput = NGrT;
                My.MyProject.Forms.MyMsgBox.ShowDialog();
                NGrT = (int)Math.Round(Module1.MsInput);
            } while (NGrT < 2 | NGrT > 100);
            Qdo = "";
            for (i = 1; i <= NGrT; i++)
            {
                Module1.MsStyle = "11";
                while (true)
                {
                    Module1.MsQuest = "\nPosition X de l'axe TRANSVERSAL n° " + i + " ?\n" + Qdo;
                    Module1.MsBtResu = 0;
                    Module1.MsInput = GrT[i];
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    GrT[i] = Module1.MsInput;
                    if (i <= 1) break;
                    if (GrT[i] < GrT[i - 1])
                    {
                        Interaction.MsgBox("... saisir les valeurs X dans l'ordre croissant !",
                            MsgBoxStyle.OkOnly,
                            " Grille d'axes pour implantation bâtiment ");
                    }
                    else if (GrT[i] == GrT[i - 1])
                    {
                        Interaction.MsgBox("... pas 2 fois de suite la même valeur !", MsgBoxStyle.OkOnly,
                            " Grille d'axes pour implantation bâtiment ");
                    }
                    else
                    {
                        break;
                    }
                }

                // Once the second X is known and more axes remain, the user can choose constant
                // spacing instead of typing every value.
                if (NGrT > 2 & i == 2)
                {
                    Module1.MsStyle = "0";
                    Module1.MsQuest = "Est-ce que tous les écartements suivants sont identiques ? ";
                    Module1.MsNBt = 2;
                    Module1.MsBtLab[1] = "Identiques";
                    Module1.MsBtLab[2] = "Différents";
                    Module1.MsBtFocus = 1;
                    Module1.MsBtResu = 0;
                    My.MyProject.Forms.MyMsgBox.ShowDialog();
                    if (Module1.MsBtResu == 1)
                    {
                        for (j = 3; j <= NGrT; j++)
                        {
                            // With GrT[1]=0, GrT[2]=6000 and NGrT=4, this fills in 12000 and
                            // 18000.
                            GrT[j] = GrT[j - 1] + (GrT[2] - GrT[1]);
                        }

                        // Leaves the for loop, so the remaining axes are not asked for and Qdo is
                        // not extended.
                        break;
                    }
                }

                Qdo = Qdo + Conversions.ToString(GrT[i]) + "  ";
            }

            do
            {
                Module1.MsStyle = "11";
                Module1.MsQuest = "Surlongueur des AXES (ou 0) ?\n( en général de 500 à 1000 ou 0 )";
                Module1.MsBtResu = 0;
                Module1.MsInput = SlGr;
                My.MyProject.Forms.MyMsgBox.ShowDialog();
                SlGr = (int)Math.Round(Module1.MsInput);
            } while (SlGr < 0);
            // q is stored in column 8 of every row added below.
            q = 134;
            // Saved before the first row is appended, so Effacer can drop exactly the grid rows.
            epu1sos = epu1;

            // Every longitudinal axis runs from the first to the last transversal axis.
            x1 = GrT[1];
            x2 = GrT[NGrT];
            for (i = 1; i <= NGrL; i++)
            {
                y1 = GrL[i];
                y2 = y1;
                GrilleImplant();
            }

            // Transversal axes are drawn as one segment per gap between consecutive Y values, so
            // each X gets NGrL-1 segments.
            for (i = 1; i <= NGrL - 1; i++)
            {
                y1 = GrL[i];
                y2 = GrL[i + 1];
                for (j = 1; j <= NGrT; j++)
                {
                    x1 = GrT[j];
                    x2 = x1;
                    GrilleImplant();
                }
            }

            // With NGrL=3, NGrT=4 and SlGr=500, the grid adds 3 + 8 rows above and 6 + 8 extension
            // rows here, 25 in all.
            if (SlGr != 0)
            {
                for (i = 1; i <= NGrL; i++)
                {
                    y1 = GrL[i];
                    y2 = y1;
                    x1 = GrT[1];
                    // Extension goes left from the first X and, below, right from the last X.
                    x2 = x1 - SlGr;
                    GrilleImplant();
                    x1 = GrT[NGrT];
                    x2 = x1 + SlGr;
                    GrilleImplant();
                }

                for (i = 1; i <= NGrT; i++)
                {
                    x1 = GrT[i];
                    x2 = x1;
                    y1 = GrL[1];
                    // Extension goes down from the first Y and, below, up from the last Y.
                    y2 = y1 - SlGr;
                    GrilleImplant();
                    y1 = GrL[NGrL];
                    y2 = y1 + SlGr;
                    GrilleImplant();
                }
            }

            // TextBox3 gets twice the last X; for example, 18000 gives "36000".
            TextBox3.Text = Conversions.ToString(GrT[NGrT] * 2.0);
            regeneretout();
            Module1.MsStyle = "0";
            Module1.MsQuest = "\n Création du système d'axes :";
            Module1.MsNBt = 2;
            Module1.MsBtLab[1] = "Correct";
            Module1.MsBtLab[2] = "Effacer";
            Module1.MsBtFocus = 1;
            Module1.MsBtResu = 0;
            My.MyProject.Forms.MyMsgBox.ShowDialog();
            // Effacer resets the count to its saved value and regenerates, so rows past epu1sos no
            // longer take part.
            if (Module1.MsBtResu == 2)
            {
                epu1 = epu1sos;
                regenere();
            }
        }

        /// <summary>
        /// Appends one segment row, incrementing epu1 first: columns 1-3 hold the start (x1, y1,
        /// NiGr), columns 4-6 the end (x2, y2, NiGr), column 7 the constant 2 and column 8 q.
        /// </summary>
        private void GrilleImplant()
        {
            epu1 = epu1 + 1;
            epu[epu1, 1] = x1;
            epu[epu1, 2] = y1;
            epu[epu1, 3] = NiGr;
            epu[epu1, 4] = x2;
            epu[epu1, 5] = y2;
            epu[epu1, 6] = NiGr;
            epu[epu1, 7] = 2;
            epu[epu1, 8] = q;
        }
    }
}
