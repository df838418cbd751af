/*
 * Builds a two-slope steel building in the 3D drawing through a long chain of questions. The
 * geometry always includes columns and rafters. Crane runway beams, corbels and rails, plan axes,
 * purlins, parapet posts and rails, and concrete footings are optional. Every question goes
 * through the shared MyMsgBox form by way of Module1 fields, and the answers are stored in the
 * form's Macro, Macro1 and Macro2 arrays, which later stages read to place their members. Each
 * member is drawn by first loading shared form fields (x10 to z20, CodeProfil, CodeForme, Repdo,
 * the colour fields and Agpex) and then calling a drawing routine, so every field a routine needs
 * must be set before each call. Each stage saves a member counter before drawing and restores it
 * on "Recommencer". When every stage has finished, SRmacroCOMP and SRfinMACROmodelise close the
 * run.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Windows.Forms;

namespace DravaVia
{
	public partial class Form1 : Form
	{
		/// <summary>
		/// A result of 9 from a numeric prompt in the frames stage returns at once. Each of those
		/// prompts comes before any member of the current pass is drawn, so nothing from that pass
		/// is left half built.
		/// </summary>
		private void Portique2pentesTRANS()
		{
			// Every stage below shows its questions through the shared MyMsgBox form. Module1
			// fields carry the title, style, prompt, button labels and the default input in, and
			// carry the answer back out.
			Module1.MsTitre = " Bâtiment 2 pentes ";
			// The caption is set once here, and every later dialog in the method shows it
			// unchanged.
			My.MyProject.Forms.MyMsgBox.Text = Module1.MsTitre;
			// The check uses a local copy of typdess. Only the exact text "3D" lets the wizard
			// run.
			string typdess = this.typdess;
			// The wizard places members with 3D coordinates, so it only runs when the drawing is
			// in the 3D view.
			if (Operators.CompareString(typdess, "3D", false) != 0)
			{
				// In this method, style 3 is used for notices whose answer is never read back.
				Module1.MsStyle = Conversions.ToString(3);
				Module1.MsQuest = "En vue 3D uniquement !";
				My.MyProject.Forms.MyMsgBox.ShowDialog();
			}
			else
			{
				// Aide is called after AideDO is set. The same pair of calls is repeated before
				// each catalogue question further down, with a different image name.
				this.AideDO = "Aide_Portique2pentesTRANS.bmp";
				this.Aide();
				Module1.MsStyle = Conversions.ToString(0);
				Module1.MsQuest = "MODELISATION RAPIDE d'un BATIMENT 2 PENTES ? ";
				// MsNBt sets the button count and MsBtLab holds the labels from index 1. MsBtResu
				// is cleared first, so a 0 after ShowDialog can only mean that no button was
				// pressed.
				Module1.MsNBt = 2;
				Module1.MsBtLab[1] = "Oui";
				Module1.MsBtLab[2] = "Non";
				Module1.MsBtFocus = 1;
				Module1.MsBtResu = 0;
				My.MyProject.Forms.MyMsgBox.ShowDialog();
				// A result of 0 means the box was closed without pressing a button, so it counts
				// the same as "Non".
				if (Module1.MsBtResu == 2 || Module1.MsBtResu == 0)
				{
					// PictureBox68 is hidden on both branches, whether or not the user goes on.
					this.PictureBox68.Visible = false;
				}
				else
				{
					this.PictureBox68.Visible = false;
					Module1.MsStyle = Conversions.ToString(3);
					// Every length asked for later is read as millimetres, including offsets,
					// spacings and levels.
					Module1.MsQuest = " ATTENTION  ... TOUTES les COTES en Mm\n... et pas de valeurs bizarres.";
					My.MyProject.Forms.MyMsgBox.ShowDialog();
					// Macro, Macro1 and Macro2 are cleared over indices 1 to 200. Macro holds the
					// building answers, Macro1 the bay lengths from index 1 and Macro2 the purlin
					// stations.
					this.i = 1;
					// Index 0 of the three arrays is not touched. The loop clears exactly 200
					// entries, from 1 to 200.
					do
					{
						this.Macro[this.i] = 0.0;
						this.Macro1[this.i] = 0.0;
						this.Macro2[this.i] = 0.0;
						this.i++;
					}
					while (this.i <= 200);
					// The Rep* fields are the default mark prefixes offered in the mark prompts.
					// The user may replace each one with up to 3 letters.
					this.MacroType = 1.0;
					// Each default mark is offered as the starting text of its mark prompt, and
					// whatever the user leaves there is used as Repdo for that member family.
					this.RepPot = "P";
					this.RepTra = "T";
					this.RepPa = "PA";
					this.RepCr = "CR";
					this.RepCb = "CB";
					this.RepRa = "RA";
					this.RepBa = "BA";
					this.RepLa = "LA";
					// These are default profile codes and a default rail height. They are
					// pre-filled only where a prompt starts from the current Macro value.
					this.Macro[5] = 31.0;
					this.Macro[6] = 30.0;
					this.Macro[43] = 44.0;
					this.Macro[44] = 31.0;
					this.Macro[45] = 40.0;
					this.Macro[51] = 23.0;
					this.Macro[55] = 541.0;
					// Outer loop for the frames stage. "Recommencer" restarts it from here, and
					// Pex1sos keeps the member counter so the members drawn in this pass can be
					// discarded.
					while (true)
					{
						// Pex1sos is taken again at the top of each pass, so a second
						// "Recommencer" also goes back only to the start of the current pass.
						this.Pex1sos = this.Pex1;
						Module1.MsStyle = Conversions.ToString(1);
						Module1.MsQuest = "LARGEUR extérieur poteaux ?";
						// The inner loop repeats until a button is pressed. The outer loop rejects
						// widths under 1000 mm, so an answer of 800 is asked again.
						do
						{
							do
							{
								Module1.MsBtResu = 0;
								// The prompt starts from the previous answer, so after
								// "Recommencer" the width entered in the last pass is shown again.
								Module1.MsInput = this.Macro[1];
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							if (Module1.MsBtResu == 9)
							{
								return;
							}
							this.Macro[1] = Module1.MsInput;
						}
						while (this.Macro[1] < 1000.0);
						Module1.MsStyle = Conversions.ToString(1);
						Module1.MsQuest = "\nNIVEAU pieds de poteaux ?";
						// Any foot level is accepted, including negative values. The eave and
						// ridge checks below are measured from it.
						do
						{
							Module1.MsBtResu = 0;
							Module1.MsInput = this.Macro[2];
							My.MyProject.Forms.MyMsgBox.ShowDialog();
						}
						while (Module1.MsBtResu == 0);
						if (Module1.MsBtResu == 9)
						{
							return;
						}
						this.Macro[2] = Module1.MsInput;
						Module1.MsStyle = Conversions.ToString(0);
						Module1.MsQuest = "Forme des TETES de POTEAUX :";
						Module1.MsNBt = 2;
						Module1.MsBtLab[1] = "en Biais";
						Module1.MsBtLab[2] = "Droite";
						Module1.MsBtFocus = 1;
						// The head-shape question has no way to leave the wizard. It repeats until
						// one of the two buttons is pressed.
						do
						{
							Module1.MsBtResu = 0;
							My.MyProject.Forms.MyMsgBox.ShowDialog();
						}
						while (Module1.MsBtResu == 0);
						// Macro[100] = 0 means sloped column heads cut to the rafter line.
						// Macro[100] = 1 means straight heads.
						if (Module1.MsBtResu == 1)
						{
							this.Macro[100] = 0.0;
						}
						else
						{
							this.Macro[100] = 1.0;
						}
						Module1.MsStyle = Conversions.ToString(1);
						Module1.MsQuest = "NIVEAU BAS de PENTE ?";
						// The eave must be non-zero and at least 1000 mm above the foot. For
						// example, with the foot at 0, an eave of 800 is asked again and an eave
						// of 6000 is kept.
						do
						{
							do
							{
								Module1.MsBtResu = 0;
								Module1.MsInput = this.Macro[3];
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							if (Module1.MsBtResu == 9)
							{
								return;
							}
							this.Macro[3] = Module1.MsInput;
						}
						while (this.Macro[3] == 0.0 || this.Macro[3] < this.Macro[2] + 1000.0);
						Module1.MsStyle = Conversions.ToString(1);
						Module1.MsQuest = "\nNIVEAU SUR FAITAGE ?";
						// The ridge is checked only against the foot level, in the same way as the
						// eave.
						do
						{
							do
							{
								Module1.MsBtResu = 0;
								Module1.MsInput = this.Macro[4];
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							if (Module1.MsBtResu == 9)
							{
								return;
							}
							this.Macro[4] = Module1.MsInput;
						}
						while (this.Macro[4] == 0.0 || this.Macro[4] < this.Macro[2] + 1000.0);
						this.AideDO = "Aide_isical_extraitcata.bmp";
						this.Aide();
						while (true)
						{
							Module1.MsStyle = Conversions.ToString(11);
							Module1.MsQuest = "Code profil POTEAUX ? \n(de 1 à 1000)";
							// The input is set to 0 here rather than to Macro[5], so the prompt
							// opens at 0.
							Module1.MsInput = 0.0;
							My.MyProject.Forms.MyMsgBox.ShowDialog();
							this.Macro[5] = Module1.MsInput;
							if (this.Macro[5] < 1.0 || this.Macro[5] > 999.0 || Conversion.Int(this.Macro[5]) != this.Macro[5])
							{
								continue;
							}
							// The code is rounded to pick the TableauDeStruct entry. The integer
							// check above ensures that rounding does not change it.
							this.NomProfil = Module1.TableauDeStruct[(int)Math.Round(this.Macro[5])].nom;
							this.Qdo = Conversions.ToString(this.NomProfil[0]);
							if (Operators.CompareString(this.Qdo, "I", false) == 0 || Operators.CompareString(this.Qdo, "H", false) == 0)
							{
								break;
							}
							Interaction.MsgBox("Poteaux en I ou H seulement !", MsgBoxStyle.OkOnly, " Bâtiment 2 pentes :");
						}
						// The column depth Hpo, its flange width and its web are read from the
						// catalogue. Hpo sets the rafter end offsets, the straight-head rise, the
						// corbel positions and the footing positions further down.
						this.Hpo = Module1.TableauDeStruct[(int)Math.Round(this.Macro[5])].hauteur;
						this.Lpo = Module1.TableauDeStruct[(int)Math.Round(this.Macro[5])].largeur;
						this.Ampo = Module1.TableauDeStruct[(int)Math.Round(this.Macro[5])].ame;
						// The column depth, flange width and web are also copied into Macro[98],
						// Macro[97] and Macro[96], so they stay with the other answers.
						this.Macro[98] = this.Hpo;
						this.Macro[97] = this.Lpo;
						this.Macro[96] = this.Ampo;
						while (true)
						{
							Module1.MsStyle = Conversions.ToString(11);
							Module1.MsQuest = "Code profil TRAVERSES ?\n(de 1 à 1000)";
							Module1.MsInput = 0.0;
							My.MyProject.Forms.MyMsgBox.ShowDialog();
							this.Macro[6] = Module1.MsInput;
							if (this.Macro[6] < 1.0 || this.Macro[6] > 999.0 || Conversion.Int(this.Macro[6]) != this.Macro[6])
							{
								continue;
							}
							this.NomProfil = Module1.TableauDeStruct[(int)Math.Round(this.Macro[6])].nom;
							this.Qdo = Conversions.ToString(this.NomProfil[0]);
							if (Operators.CompareString(this.Qdo, "I", false) == 0 || Operators.CompareString(this.Qdo, "H", false) == 0)
							{
								break;
							}
							Interaction.MsgBox("Traverses en I ou H seulement !", MsgBoxStyle.OkOnly, "Bâtiment 2 pentes :");
						}
						// Htr takes the catalogue depth of the rafter profile.
						this.Htr = Module1.TableauDeStruct[(int)Math.Round(this.Macro[6])].hauteur;
						this.PictureBox68.Visible = false;
						// Style 22 is the text prompt, so the answer comes back in MsInputSt
						// rather than MsInput. A mark longer than 3 characters is asked again.
						Module1.MsStyle = Conversions.ToString(22);
						Module1.MsQuest = "LETTRES REPERAGE des POTEAUX ?\n(3 lettres maxi)";
						do
						{
							do
							{
								Module1.MsBtResu = 0;
								Module1.MsInputSt = this.RepPot;
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							this.RepPot = Module1.MsInputSt;
						}
						while (Strings.Len(this.RepPot) > 3);
						Module1.MsStyle = Conversions.ToString(22);
						Module1.MsQuest = "... + LETTRES REPERAGE des TRAVERSES ?\n(3 lettres maxi)";
						do
						{
							do
							{
								Module1.MsBtResu = 0;
								Module1.MsInputSt = this.RepTra;
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							this.RepTra = Module1.MsInputSt;
						}
						while (Strings.Len(this.RepTra) > 3);
						// The bay count must be from 0 to 30. Fractional counts are accepted, and
						// the loops below round them with Math.Round, which rounds halves to even,
						// so 2.5 gives 2 bays.
						do
						{
							do
							{
								Module1.MsStyle = Conversions.ToString(1);
								Module1.MsQuest = "NOMBRE de TRAVEES ? \n( 0 si c'est un portique tout seul )";
								Module1.MsBtResu = 0;
								Module1.MsInput = 0.0;
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							if (Module1.MsBtResu == 9)
							{
								return;
							}
							this.Macro[9] = Module1.MsInput;
						}
						while (this.Macro[9] > 30.0 | this.Macro[9] < 0.0);
						// Bay lengths are asked only when there is at least one bay. With 0 bays,
						// Macro1 and Macro[11] keep the zeros written at the start.
						if (this.Macro[9] != 0.0)
						{
							do
							{
								Module1.MsStyle = Conversions.ToString(0);
								Module1.MsQuest = "LONGUEUR des TRAVEES :";
								Module1.MsNBt = 2;
								Module1.MsBtLab[1] = "IDENTIQUES";
								Module1.MsBtLab[2] = "Différentes";
								Module1.MsBtFocus = 1;
								Module1.MsBtResu = 0;
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							// With identical bays, one length of at least 100 mm is asked for and
							// copied to every bay.
							if (Module1.MsBtResu == 1)
							{
								do
								{
									do
									{
										Module1.MsStyle = Conversions.ToString(1);
										Module1.MsQuest = "LONGUEUR des TRAVEES ?";
										Module1.MsBtResu = 0;
										Module1.MsInput = 0.0;
										My.MyProject.Forms.MyMsgBox.ShowDialog();
									}
									while (Module1.MsBtResu == 0);
									if (Module1.MsBtResu == 9)
									{
										return;
									}
									this.Macro[10] = Module1.MsInput;
								}
								while (this.Macro[10] < 100.0);
								// For example, 4 bays of 6000 fill Macro1[1] to Macro1[4] with
								// 6000.
								for (this.j = 1; this.j <= (int)Math.Round(this.Macro[9]); this.j++)
								{
									this.Macro1[this.j] = this.Macro[10];
								}
							}
							else
							{
								// q starts at 0, so the first bay prompt opens at 0. Each bay must
								// be at least 100 mm.
								this.q = 0.0;
								for (this.j = 1; this.j <= (int)Math.Round(this.Macro[9]); this.j++)
								{
									do
									{
										do
										{
											Module1.MsStyle = Conversions.ToString(1);
											Module1.MsQuest = "LONGUEUR TRAVEE n° " + Conversions.ToString(this.j) + " ?";
											Module1.MsBtResu = 0;
											// With different bays, each prompt starts from the
											// previous bay's length.
											Module1.MsInput = this.q;
											My.MyProject.Forms.MyMsgBox.ShowDialog();
										}
										while (Module1.MsBtResu == 0);
										if (Module1.MsBtResu == 9)
										{
											return;
										}
										this.Macro1[this.j] = Module1.MsInput;
									}
									while (this.Macro1[this.j] < 100.0);
									this.q = this.Macro1[this.j];
								}
							}
							// Macro[11] is the total building length, the sum of all bay lengths.
							// For example, 3 bays of 6000 give 18000. The frames are placed from x
							// = Macro[12] + Macro[11] back down to Macro[12].
							this.Macro[11] = 0.0;
							for (this.j = 1; this.j <= (int)Math.Round(this.Macro[9]); this.j++)
							{
								this.Macro[11] = this.Macro[11] + this.Macro1[this.j];
							}
						}
						// A single frame gets no runways, so Macro[40] is forced to 0 and the
						// runway questions are skipped.
						if (this.Macro[9] == 0.0)
						{
							this.Macro[40] = 0.0;
						}
						else
						{
							do
							{
								Module1.MsStyle = Conversions.ToString(0);
								Module1.MsQuest = "Y A T'IL des CHEMINS de ROULEMENTS ? ";
								Module1.MsNBt = 2;
								Module1.MsBtLab[1] = "Oui";
								Module1.MsBtLab[2] = "Non";
								Module1.MsBtFocus = 1;
								Module1.MsBtResu = 0;
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							// Only button 2 turns runways off. Any other button, including the
							// first, sets Macro[40] to 1 and asks the runway questions.
							if (Module1.MsBtResu == 2)
							{
								this.Macro[40] = 0.0;
							}
							else
							{
								this.Macro[40] = 1.0;
								// The runway top must be non-zero and lie between the foot level
								// and the eave. For example, with the foot at 0 and the eave at
								// 6000, 5000 is kept and 7000 is asked again.
								do
								{
									do
									{
										Module1.MsStyle = Conversions.ToString(1);
										Module1.MsQuest = "Niveau SUR poutre de roulement ? ";
										Module1.MsBtResu = 0;
										Module1.MsInput = 0.0;
										My.MyProject.Forms.MyMsgBox.ShowDialog();
									}
									while (Module1.MsBtResu == 0);
									if (Module1.MsBtResu == 9)
									{
										return;
									}
									this.Macro[41] = Module1.MsInput;
								}
								while (this.Macro[41] == 0.0 || this.Macro[41] < this.Macro[2] || this.Macro[41] > this.Macro[3]);
								// The distance from the runway axis to the column's inner face
								// must be non-zero and at most 500 mm.
								do
								{
									do
									{
										Module1.MsStyle = Conversions.ToString(1);
										Module1.MsQuest = "Distance AXE POUTRE / BORD intérieur du POTEAU ? ";
										Module1.MsBtResu = 0;
										Module1.MsInput = this.Macro[42];
										My.MyProject.Forms.MyMsgBox.ShowDialog();
									}
									while (Module1.MsBtResu == 0);
									if (Module1.MsBtResu == 9)
									{
										return;
									}
									this.Macro[42] = Module1.MsInput;
								}
								while (this.Macro[42] == 0.0 || this.Macro[42] > 500.0);
								this.AideDO = "Aide_isical_extraitcata.bmp";
								this.Aide();
								while (true)
								{
									Module1.MsStyle = Conversions.ToString(11);
									Module1.MsQuest = "Code profil POUTRE de ROULEMENT ?\n(de 1 à 1000)";
									Module1.MsInput = this.Macro[43];
									My.MyProject.Forms.MyMsgBox.ShowDialog();
									this.Macro[43] = Module1.MsInput;
									if (this.Macro[43] < 1.0 || this.Macro[43] > 999.0 || Conversion.Int(this.Macro[43]) != this.Macro[43])
									{
										continue;
									}
									this.NomProfil = Module1.TableauDeStruct[(int)Math.Round(this.Macro[43])].nom;
									this.Qdo = Conversions.ToString(this.NomProfil[0]);
									if (Operators.CompareString(this.Qdo, "I", false) == 0 || Operators.CompareString(this.Qdo, "H", false) == 0)
									{
										break;
									}
									Interaction.MsgBox("POUTRES ROULEMENT en I ou H seulement !", MsgBoxStyle.OkOnly, " Bâtiment 2 pentes :");
								}
								// Macro[46] holds the runway beam depth and Macro[47] its flange
								// width. They set the corbel level and the corbel length.
								this.Macro[46] = Module1.TableauDeStruct[(int)Math.Round(this.Macro[43])].hauteur;
								this.Macro[47] = Module1.TableauDeStruct[(int)Math.Round(this.Macro[43])].largeur;
								while (true)
								{
									Module1.MsStyle = Conversions.ToString(11);
									Module1.MsQuest = "Code profil CORBEAUX ?\n(de 1 à 1000)";
									Module1.MsInput = this.Macro[44];
									My.MyProject.Forms.MyMsgBox.ShowDialog();
									this.Macro[44] = Module1.MsInput;
									if (this.Macro[44] < 1.0 || this.Macro[44] > 999.0 || Conversion.Int(this.Macro[44]) != this.Macro[44])
									{
										continue;
									}
									this.NomProfil = Module1.TableauDeStruct[(int)Math.Round(this.Macro[44])].nom;
									this.Qdo = Conversions.ToString(this.NomProfil[0]);
									if (Operators.CompareString(this.Qdo, "I", false) == 0 || Operators.CompareString(this.Qdo, "H", false) == 0)
									{
										break;
									}
									Interaction.MsgBox("CORBEAUX en I ou H seulement !", MsgBoxStyle.OkOnly, " Bâtiment 2 pentes :");
								}
								this.PictureBox68.Visible = false;
								// The rail height must be from 0 to 60 mm. A value of 0 means no
								// rail, and both the rail marks and the rail members are then
								// skipped.
								do
								{
									do
									{
										Module1.MsStyle = Conversions.ToString(11);
										Module1.MsQuest = "Hauteur du RAIL CARRE ou 0 si pas de rail ?";
										Module1.MsBtResu = 0;
										Module1.MsInput = this.Macro[45];
										My.MyProject.Forms.MyMsgBox.ShowDialog();
									}
									while (Module1.MsBtResu == 0);
									this.Macro[45] = Module1.MsInput;
								}
								while (this.Macro[45] < 0.0 || this.Macro[45] > 60.0);
								// Marks are asked for the runway beams and corbels every time
								// runways are chosen. The rail mark is asked only when a rail
								// height was given.
								Module1.MsStyle = Conversions.ToString(22);
								Module1.MsQuest = "LETTRES REPERAGE des POUTRES de ROULEMENT ?\n(3 lettres maxi)";
								do
								{
									do
									{
										Module1.MsBtResu = 0;
										Module1.MsInputSt = this.RepCr;
										My.MyProject.Forms.MyMsgBox.ShowDialog();
									}
									while (Module1.MsBtResu == 0);
									this.RepCr = Module1.MsInputSt;
								}
								while (Strings.Len(this.RepCr) > 3);
								Module1.MsStyle = Conversions.ToString(22);
								Module1.MsQuest = " ... + LETTRES REPERAGE des CORBEAUX ?\n(3 lettres maxi)";
								do
								{
									do
									{
										Module1.MsBtResu = 0;
										Module1.MsInputSt = this.RepCb;
										My.MyProject.Forms.MyMsgBox.ShowDialog();
									}
									while (Module1.MsBtResu == 0);
									this.RepCb = Module1.MsInputSt;
								}
								while (Strings.Len(this.RepCb) > 3);
								if (this.Macro[45] != 0.0)
								{
									Module1.MsStyle = Conversions.ToString(22);
									Module1.MsQuest = "LETTRES REPERAGE des RAILS ? \n(3 lettres maxi)";
									do
									{
										do
										{
											Module1.MsBtResu = 0;
											Module1.MsInputSt = this.RepRa;
											My.MyProject.Forms.MyMsgBox.ShowDialog();
										}
										while (Module1.MsBtResu == 0);
										this.RepRa = Module1.MsInputSt;
									}
									while (Strings.Len(this.RepRa) > 3);
								}
							}
						}
						// These two answers anchor the whole model. Macro[12] is the x of the
						// first frame and Macro[13] is the y of the south outer column face.
						do
						{
							Module1.MsStyle = Conversions.ToString(1);
							Module1.MsQuest = "POSITION en X du 1er PORTIQUE ? ";
							Module1.MsBtResu = 0;
							Module1.MsInput = 0.0;
							My.MyProject.Forms.MyMsgBox.ShowDialog();
						}
						while (Module1.MsBtResu == 0);
						if (Module1.MsBtResu == 9)
						{
							return;
						}
						this.Macro[12] = Module1.MsInput;
						do
						{
							Module1.MsStyle = Conversions.ToString(1);
							Module1.MsQuest = "POSITION en Y de l'extérieur du 1er POTEAU au SUD ?";
							Module1.MsBtResu = 0;
							Module1.MsInput = 0.0;
							My.MyProject.Forms.MyMsgBox.ShowDialog();
						}
						while (Module1.MsBtResu == 0);
						if (Module1.MsBtResu == 9)
						{
							return;
						}
						this.Macro[13] = Module1.MsInput;
						// Ag is the roof slope angle: atan((ridge - eave) / half width). For
						// example, a width of 20000, an eave of 6000 and a ridge of 7000 give
						// atan(1000 / 10000), about 5.71°.
						this.Ag = Math.Atan((this.Macro[4] - this.Macro[3]) / (this.Macro[1] / 2.0));
						this.CodeProfil = (int)Math.Round(this.Macro[5]);
						this.CodeForme = 2;
						this.Repdo = this.RepPot;
						// The first pair of columns goes at the far x end. The y value is the
						// outer face on the south side and z runs from the foot level.
						this.x10 = this.Macro[11] + this.Macro[12];
						this.y10 = 0.0 + this.Macro[13];
						this.z10 = this.Macro[2];
						// With sloped heads, the column top is the eave level itself, and
						// SR2poteauTRANS is then given the cut plane.
						if (this.Macro[100] == 0.0)
						{
							this.z20 = this.Macro[3];
						}
						else
						{
							// Straight heads rise by the column depth times the slope. For
							// example, 300 × tan 5.71° is about 30 mm, so the head reaches the
							// rafter underside at the inner face.
							this.z20 = this.Macro[3] + this.Hpo * Math.Tan(this.Ag);
						}
						// GammeCoul and the Teinte fields stay set until they are changed. Every
						// member drawn after this line takes these colours until the runway stage
						// changes them.
						this.GammeCoul = 2;
						this.Teinte8 = 72;
						this.Teinte9 = 74;
						this.Teinte11 = 71;
						// Agpex is 0 for the south column and 180 for the north one. Every column
						// pair in this method follows that pattern.
						this.Agpex = 0.0;
						// With sloped heads, SR2poteauTRANS also receives the eave point (x3, y3,
						// z3) and the ridge point (x4, y4, z4) that define the cut plane.
						this.SRpoteauTRANS();
						if (this.Macro[100] == 0.0)
						{
							this.x3 = this.x10;
							this.y3 = this.Macro[13];
							this.z3 = this.Macro[3];
							this.x4 = this.x10;
							this.y4 = this.Macro[13] + this.Macro[1] / 2.0;
							this.z4 = this.Macro[4];
							this.SR2poteauTRANS();
						}
						// The north column is set one width further in y and turned 180° so that
						// it faces inward.
						this.y10 += this.Macro[1];
						this.Agpex = 180.0;
						this.SRpoteauTRANS();
						if (this.Macro[100] == 0.0)
						{
							this.x3 = this.x10;
							this.y3 = this.Macro[13] + this.Macro[1];
							this.z3 = this.Macro[3];
							this.x4 = this.x10;
							this.y4 = this.Macro[13] + this.Macro[1] / 2.0;
							this.z4 = this.Macro[4];
							this.SR2poteauTRANS();
						}
						// Frames are placed from the far end toward the first frame. For example,
						// with Macro[12] = 0 and three 6000 bays, the column pairs sit at x =
						// 18000, 12000, 6000 and 0, which gives four frames for three bays.
						if (this.Macro[9] != 0.0)
						{
							for (this.i = 1; this.i <= (int)Math.Round(this.Macro[9]); this.i++)
							{
								// Macro1 is read backwards, from index Macro[9] down to 1, because
								// x decreases from the far end. After the last bay, x reaches
								// Macro[12].
								this.x10 -= this.Macro1[(int)Math.Round(this.Macro[9] + 1.0 - this.i)];
								// y10 is reset to the south face on each pass, because the north
								// column step left it one width further on.
								this.y10 = 0.0 + this.Macro[13];
								this.Agpex = 0.0;
								this.SRpoteauTRANS();
								if (this.Macro[100] == 0.0)
								{
									this.x3 = this.x10;
									this.y3 = this.Macro[13];
									this.z3 = this.Macro[3];
									this.x4 = this.x10;
									this.y4 = this.Macro[13] + this.Macro[1] / 2.0;
									this.z4 = this.Macro[4];
									this.SR2poteauTRANS();
								}
								this.y10 += this.Macro[1];
								this.Agpex = 180.0;
								this.SRpoteauTRANS();
								if (this.Macro[100] == 0.0)
								{
									this.x3 = this.x10;
									this.y3 = this.Macro[13] + this.Macro[1];
									this.z3 = this.Macro[3];
									this.x4 = this.x10;
									this.y4 = this.Macro[13] + this.Macro[1] / 2.0;
									this.z4 = this.Macro[4];
									this.SR2poteauTRANS();
								}
							}
						}
						// The runway members are drawn only when runways were chosen. They use the
						// same far-end-first frame order as the columns.
						if (this.Macro[40] == 1.0)
						{
							this.Agpex = 0.0;
							this.CodeProfil = (int)Math.Round(this.Macro[44]);
							this.CodeForme = 2;
							this.Repdo = this.RepCb;
							// The corbels are horizontal, so x20 equals x10 and z20 equals z10.
							// Only y runs from the column face toward the runway axis.
							this.x10 = this.Macro[11] + this.Macro[12];
							this.x20 = this.x10;
							// Each corbel starts at the inner column face and runs to the runway
							// axis plus half a flange width. Its level is the runway top minus the
							// beam depth, so the beam sits on it.
							this.y10 = 0.0 + this.Macro[13] + this.Hpo;
							this.y20 = this.y10 + this.Macro[42] + this.Macro[47] / 2.0;
							this.z10 = this.Macro[41] - this.Macro[46];
							this.z20 = this.z10;
							this.SRroulementTRANS();
							// The north corbel mirrors the south one. It starts at the inner face
							// of the north column and runs toward the south.
							this.y10 = this.Macro[13] + this.Macro[1] - this.Hpo;
							this.y20 = this.y10 - this.Macro[42] - this.Macro[47] / 2.0;
							this.SRroulementTRANS();
							// One south and one north corbel are added at each remaining frame, so
							// there are as many corbel pairs as frames.
							for (this.i = 1; this.i <= (int)Math.Round(this.Macro[9]); this.i++)
							{
								this.x10 -= this.Macro1[(int)Math.Round(this.Macro[9] + 1.0 - this.i)];
								this.x20 = this.x10;
								this.y10 = 0.0 + this.Macro[13] + this.Hpo;
								this.y20 = this.y10 + this.Macro[42] + this.Macro[47] / 2.0;
								this.z10 = this.Macro[41] - this.Macro[46];
								this.z20 = this.z10;
								this.SRroulementTRANS();
								this.y10 = this.Macro[13] + this.Macro[1] - this.Hpo;
								this.y20 = this.y10 - this.Macro[42] - this.Macro[47] / 2.0;
								this.SRroulementTRANS();
							}
							// The colour changes here, so the runway beams and everything after
							// them take a new colour.
							this.GammeCoul = 1;
							this.Teinte8 = 32;
							this.Teinte9 = 34;
							this.Teinte11 = 30;
							this.CodeProfil = (int)Math.Round(this.Macro[43]);
							this.Repdo = this.RepCr;
							this.z10 = this.Macro[41];
							this.z20 = this.z10;
							// The north runway line is at the north outer face minus the column
							// depth and the axis distance. For example, with a width of 20000, y0
							// = 0, Hpo = 300 and a distance of 500, it sits at y = 19200.
							this.y10 = this.Macro[13] + this.Macro[1] - this.Hpo - this.Macro[42];
							this.y20 = this.y10;
							this.x10 = this.Macro[12] + this.Macro[11];
							// Runway beams run bay by bay from the far end. Each segment starts
							// where the previous one ended.
							this.x20 = this.x10 - this.Macro1[(int)Math.Round(this.Macro[9])];
							this.SRroulementTRANS();
							// The loop goes from Macro[9] − 1 down to 1. With a single bay it does
							// not run, and only the segment drawn above is made.
							for (this.i = (int)Math.Round(this.Macro[9] - 1.0); this.i >= 1; this.i--)
							{
								this.x10 = this.x20;
								this.x20 -= this.Macro1[this.i];
								this.SRroulementTRANS();
							}
							// The south runway line mirrors the north one, at the south outer face
							// plus the column depth plus the axis distance.
							this.y10 = 0.0 + this.Macro[13] + this.Hpo + this.Macro[42];
							this.y20 = this.y10;
							this.x10 = this.Macro[12] + this.Macro[11];
							this.x20 = this.x10 - this.Macro1[(int)Math.Round(this.Macro[9])];
							this.SRroulementTRANS();
							for (this.i = (int)Math.Round(this.Macro[9] - 1.0); this.i >= 1; this.i--)
							{
								this.x10 = this.x20;
								this.x20 -= this.Macro1[this.i];
								this.SRroulementTRANS();
							}
							// The rails follow the same two lines and the same bay segments as the
							// runway beams, raised by the rail height.
							if (this.Macro[45] != 0.0)
							{
								this.GammeCoul = 6;
								this.Teinte8 = 20;
								this.Teinte9 = 12;
								this.Teinte11 = 11;
								this.CodeProfil = (int)Math.Round(this.Macro[43]);
								this.Repdo = this.RepRa;
								// The rail sits on top of the runway beam, from the runway top
								// level up by the rail height.
								this.z10 = this.Macro[41] + this.Macro[45];
								this.z20 = this.z10;
								this.y10 = this.Macro[13] + this.Macro[1] - this.Hpo - this.Macro[42];
								this.y20 = this.y10;
								this.x10 = this.Macro[12] + this.Macro[11];
								this.x20 = this.x10 - this.Macro1[(int)Math.Round(this.Macro[9])];
								this.SRrailTRANS();
								for (this.i = (int)Math.Round(this.Macro[9] - 1.0); this.i >= 1; this.i--)
								{
									this.x10 = this.x20;
									this.x20 -= this.Macro1[this.i];
									this.SRrailTRANS();
								}
								this.y10 = 0.0 + this.Macro[13] + this.Hpo + this.Macro[42];
								this.y20 = this.y10;
								this.x10 = this.Macro[12] + this.Macro[11];
								this.x20 = this.x10 - this.Macro1[(int)Math.Round(this.Macro[9])];
								this.SRrailTRANS();
								for (this.i = (int)Math.Round(this.Macro[9] - 1.0); this.i >= 1; this.i--)
								{
									this.x10 = this.x20;
									this.x20 -= this.Macro1[this.i];
									this.SRrailTRANS();
								}
							}
						}
						// The rafters take the profile from Macro[6] and the rafter marks. Agpex
						// is reset to 0 because the last column or corbel call may have left it at
						// 180.
						this.CodeProfil = (int)Math.Round(this.Macro[6]);
						this.CodeForme = 2;
						this.Repdo = this.RepTra;
						this.Agpex = 0.0;
						this.x10 = this.Macro[11] + this.Macro[12];
						// Each rafter runs from the inner face of a column (y offset by Hpo) at
						// eave level plus the straight-head rise, up to the ridge at mid-width.
						// The two slopes are drawn by changing y10 only.
						this.y10 = this.Macro[1] + this.Macro[13] - this.Hpo;
						// The rafter start always includes the Hpo × tan(Ag) rise, whichever head
						// style was chosen. For example, with an eave of 6000 and a rise of about
						// 30, it starts at about 6030.
						this.z10 = this.Macro[3] + this.Hpo * Math.Tan(this.Ag);
						this.x20 = this.x10;
						// The ridge end is the same for both slopes: mid-width at the ridge level.
						this.y20 = this.Macro[1] / 2.0 + this.Macro[13];
						this.z20 = this.Macro[4];
						this.GammeCoul = 6;
						this.Teinte8 = 20;
						this.Teinte9 = 12;
						this.Teinte11 = 11;
						this.SRtraverseTRANS();
						// Only y10 changes for the south rafter, so x20, y20 and z20 still point
						// at the ridge.
						this.y10 = this.Macro[13] + this.Hpo;
						this.SRtraverseTRANS();
						if (this.Macro[9] != 0.0)
						{
							// Per frame, x10 and x20 are stepped together, so each rafter pair
							// lies in the plane of its frame.
							for (this.i = 1; this.i <= (int)Math.Round(this.Macro[9]); this.i++)
							{
								this.x10 -= this.Macro1[(int)Math.Round(this.Macro[9] + 1.0 - this.i)];
								this.x20 = this.x10;
								this.y10 = this.Macro[1] + this.Macro[13] - this.Hpo;
								this.SRtraverseTRANS();
								this.y10 = this.Macro[13] + this.Hpo;
								this.SRtraverseTRANS();
							}
						}
						// A view size of 2000 is taken as untouched. It is then set to 2.5 times
						// the larger of the building extent and the width before a full
						// regeneration. Otherwise only a redraw is done.
						if (Conversions.ToDouble(this.TextBox3.Text) == 2000.0)
						{
							if (this.Macro[9] != 0.0)
							{
								// For example, with three 6000 bays, x0 = 0 and a width of 20000,
								// the width is the larger value and the view size becomes 50000.
								if (this.Macro[11] + this.Macro[12] < this.Macro[1])
								{
									this.TextBox3.Text = Conversions.ToString(this.Macro[1] * 2.5);
								}
								else
								{
									this.TextBox3.Text = Conversions.ToString((this.Macro[11] + this.Macro[12]) * 2.5);
								}
							}
							else
							{
								this.TextBox3.Text = Conversions.ToString(this.Macro[1] * 2.5);
							}
							this.regeneretout();
						}
						else
						{
							this.regenere();
						}
						// SRdeplaceMacro is called after each pass is drawn and before the pass is
						// confirmed.
						this.SRdeplaceMacro();
						// This confirmation has three buttons. "CORRECT" (1) goes on to the later
						// stages, "Recommencer" (2) redraws the frames, and "Annuler" (3) drops
						// them and ends.
						Module1.MsStyle = Conversions.ToString(0);
						Module1.MsQuest = "Ensemble des PORTIQUES : ";
						Module1.MsNBt = 3;
						Module1.MsBtLab[1] = "CORRECT";
						Module1.MsBtLab[2] = "Recommencer";
						Module1.MsBtLab[3] = "Annuler";
						Module1.MsBtFocus = 1;
						do
						{
							Module1.MsBtResu = 0;
							My.MyProject.Forms.MyMsgBox.ShowDialog();
						}
						while (Module1.MsBtResu == 0);
						// "Annuler" (3) leaves the loop as well, and is handled just below by
						// discarding this pass.
						if (Module1.MsBtResu != 2)
						{
							break;
						}
						// After the restore, the loop goes back to the width question. The width,
						// foot, eave and ridge prompts open at the values from the dropped pass.
						this.Pex1 = this.Pex1sos;
						this.regenere();
					}
					// With "Annuler", the pass is removed and the method ends, because the later
					// stages sit only in the else branch.
					if (Module1.MsBtResu == 3)
					{
						this.Pex1 = this.Pex1sos;
						this.regenere();
					}
					else
					{
						// A single frame ends the wizard here, because axes, purlins, parapets and
						// footings are all laid out per bay.
						if (this.Macro[9] == 0.0)
						{
							return;
						}
						// The axis question has no confirmation loop. Any result other than 1,
						// including 0, skips the axes.
						Module1.MsStyle = Conversions.ToString(0);
						Module1.MsQuest = "Voulez-vous des AXES en plan ? ";
						Module1.MsNBt = 2;
						Module1.MsBtLab[1] = "Oui";
						Module1.MsBtLab[2] = "Non";
						Module1.MsBtFocus = 1;
						Module1.MsBtResu = 0;
						My.MyProject.Forms.MyMsgBox.ShowDialog();
						if (Module1.MsBtResu == 1)
						{
							this.Macro[15] = 1.0;
							do
							{
								Module1.MsStyle = Conversions.ToString(11);
								// Macro[16] is reset inside the loop, so the axis level prompt
								// always opens at 0.
								this.Macro[16] = 0.0;
								Module1.MsQuest = "Niveau du système d'axes ?\n(en principe = 0)";
								Module1.MsBtResu = 0;
								Module1.MsInput = this.Macro[16];
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							this.Macro[16] = Module1.MsInput;
							this.q = 134.0;
							// The axis grid gives one transverse line per frame, then two
							// longitudinal lines along the outer south and north faces, all at
							// level Macro[16].
							this.z1 = this.Macro[16];
							// The first transverse axis crosses the full width at the far end.
							// Each pass of the loop below moves it back by one bay, in the same
							// order as the frames.
							this.x1 = this.Macro[11] + this.Macro[12];
							this.x2 = this.x1;
							this.y1 = this.Macro[13];
							this.y2 = this.Macro[13] + this.Macro[1];
							this.AxesBatiment2pentes();
							for (this.i = 1; this.i <= (int)Math.Round(this.Macro[9]); this.i++)
							{
								this.x1 -= this.Macro1[(int)Math.Round(this.Macro[9] + 1.0 - this.i)];
								this.x2 = this.x1;
								this.AxesBatiment2pentes();
							}
							// The two longitudinal axes run from the first frame to the far end,
							// first along the north outer face and then along the south one.
							this.x1 = this.Macro[12];
							this.x2 = this.Macro[12] + this.Macro[11];
							this.y1 = this.Macro[13] + this.Macro[1];
							this.y2 = this.y1;
							this.AxesBatiment2pentes();
							this.y1 = this.Macro[13];
							this.y2 = this.y1;
							this.AxesBatiment2pentes();
							this.regenere();
						}
						// In the purlin stage, "Recommencer" returns here. The Pex1 snapshot then
						// covers the top, bottom and intermediate purlins together.
						while (true)
						{
							this.Pex1sos = this.Pex1;
							// Macro[17] to Macro[30] are the purlin settings. They are cleared on
							// every restart of this stage.
							this.i = 17;
							do
							{
								this.Macro[this.i] = 0.0;
								this.i++;
							}
							while (this.i <= 30);
							Module1.MsStyle = Conversions.ToString(0);
							Module1.MsQuest = "Voulez-vous des PANNES ? ";
							Module1.MsNBt = 2;
							Module1.MsBtLab[1] = "Oui";
							Module1.MsBtLab[2] = "Non";
							Module1.MsBtFocus = 1;
							Module1.MsBtResu = 0;
							My.MyProject.Forms.MyMsgBox.ShowDialog();
							// "Non", or closing without a button, records no purlins and skips to
							// the parapet stage.
							if (Module1.MsBtResu == 2 || Module1.MsBtResu == 0)
							{
								this.Macro[17] = 0.0;
								break;
							}
							this.Macro[17] = 1.0;
							this.AideDO = "Aide_isical_extraitcata.bmp";
							this.Aide();
							// The purlin code is only checked to be an integer from 1 to 999. Any
							// profile family is accepted, and its shape code is worked out below.
							do
							{
								Module1.MsStyle = Conversions.ToString(11);
								Module1.MsQuest = "Code profil PANNES ?";
								Module1.MsInput = 0.0;
								My.MyProject.Forms.MyMsgBox.ShowDialog();
								this.Macro[18] = Module1.MsInput;
							}
							while (this.Macro[18] < 1.0 || this.Macro[18] > 999.0 || Conversion.Int(this.Macro[18]) != this.Macro[18]);
							// Macro[30] holds the purlin depth only for a moment, as the default
							// shown in the next prompt.
							this.Macro[30] = Module1.TableauDeStruct[(int)Math.Round(this.Macro[18])].hauteur;
							this.PictureBox68.Visible = false;
							do
							{
								Module1.MsStyle = Conversions.ToString(11);
								Module1.MsQuest = "Dessus PANNE / dessus TRAVERSE ?";
								Module1.MsBtResu = 0;
								Module1.MsInput = this.Macro[30];
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							this.Macro[30] = Module1.MsInput;
							// The purlin offset above the rafter defaults to the purlin depth. It
							// is also kept in DecaPex for the purlin routine.
							this.DecaPex = this.Macro[30];
							do
							{
								do
								{
									Module1.MsStyle = Conversions.ToString(22);
									Module1.MsQuest = "LETTRES REPERAGE des PANNES ?\n(3 lettres maxi)";
									Module1.MsBtResu = 0;
									Module1.MsInputSt = this.RepPa;
									My.MyProject.Forms.MyMsgBox.ShowDialog();
								}
								while (Module1.MsBtResu == 0);
								this.RepPa = Module1.MsInputSt;
							}
							while (Strings.Len(this.RepPa) > 3);
							this.Repdo = this.RepPa;
							this.CodeProfil = (int)Math.Round(this.Macro[18]);
							this.GammeCoul = 3;
							this.Teinte8 = 133;
							this.Teinte9 = 134;
							this.Teinte11 = 131;
							// Ag is worked out again with the same formula as for the frames, so
							// it does not depend on what earlier stages left in it.
							this.Ag = Math.Atan((this.Macro[4] - this.Macro[3]) / (this.Macro[1] / 2.0));
							if (this.Macro[100] == 0.0)
							{
								// Macro[23] is the slope length measured along the rafter. For
								// example, 10000 / cos 5.71° is about 10050. With straight heads,
								// the column depth is removed from the half width first.
								this.Macro[23] = this.Macro[1] / 2.0 / Math.Cos(this.Ag);
							}
							else
							{
								this.Macro[23] = (this.Macro[1] / 2.0 - this.Hpo) / Math.Cos(this.Ag);
							}
							// Qdo takes the first letter of the purlin name and Q1do the first two
							// letters.
							this.NomProfil = Module1.TableauDeStruct[(int)Math.Round(this.Macro[18])].nom;
							this.Qdo = Conversions.ToString(this.NomProfil[0]);
							this.Q1do = this.Qdo + Conversions.ToString(this.NomProfil[1]);
							this.Codeforme1 = 1;
							// The shape code follows the profile name prefix. Later tests override
							// earlier ones: a TC, TG or TP prefix gives 1, TR gives 9, U gives 4
							// and Z gives 7.
							if (Operators.CompareString(this.Qdo, "I", false) == 0 || Operators.CompareString(this.Qdo, "H", false) == 0)
							{
								this.Codeforme1 = 2;
							}
							if (Operators.CompareString(this.Q1do, "TC", false) == 0 || Operators.CompareString(this.Q1do, "TG", false) == 0)
							{
								this.Codeforme1 = 1;
							}
							if (Operators.CompareString(this.Q1do, "TR", false) == 0)
							{
								this.Codeforme1 = 9;
							}
							if (Operators.CompareString(this.Q1do, "TP", false) == 0)
							{
								this.Codeforme1 = 1;
							}
							if (Operators.CompareString(this.Qdo, "U", false) == 0)
							{
								this.Codeforme1 = 4;
							}
							if (Operators.CompareString(this.Qdo, "Z", false) == 0)
							{
								this.Codeforme1 = 7;
							}
							// Both ends of each purlin get the same shape code.
							this.Codeforme2 = this.Codeforme1;
							do
							{
								Module1.MsStyle = Conversions.ToString(11);
								Module1.MsQuest = "Distance 1ère PANNE HAUTE depuis le FAITAGE ? ";
								Module1.MsBtResu = 0;
								// Each of the four distance prompts clears its Macro entry first,
								// so it always opens at 0. No range is checked.
								this.Macro[19] = 0.0;
								Module1.MsInput = this.Macro[19];
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							this.Macro[19] = Module1.MsInput;
							do
							{
								Module1.MsStyle = Conversions.ToString(11);
								Module1.MsQuest = "Distance dernière PANNE BASSE depuis le BAS de PENTE ? ";
								Module1.MsBtResu = 0;
								this.Macro[20] = 0.0;
								Module1.MsInput = this.Macro[20];
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							this.Macro[20] = Module1.MsInput;
							do
							{
								Module1.MsStyle = Conversions.ToString(11);
								Module1.MsQuest = "Distance EXTERIEURE ABOUT de PANNE depuis PREMIER portique\nà l'OUEST ?\n... ou 0 si pas d'ABOUT";
								Module1.MsBtResu = 0;
								this.Macro[21] = 0.0;
								Module1.MsInput = this.Macro[21];
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							this.Macro[21] = Module1.MsInput;
							do
							{
								Module1.MsStyle = Conversions.ToString(11);
								Module1.MsQuest = "Distance EXTERIEURE ABOUT de PANNE depuis DERNIER portique\nà l'EST ?\n... ou 0 si pas d'ABOUT";
								Module1.MsBtResu = 0;
								this.Macro[22] = 0.0;
								Module1.MsInput = this.Macro[22];
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							this.Macro[22] = Module1.MsInput;
							// An east overhang (Macro[22]) adds a purlin stub beyond the far
							// frame. A west overhang (Macro[21]) extends from where the last bay
							// ends.
							if (this.Macro[22] != 0.0)
							{
								// Agd is the slope in degrees. For example, 0.0997 rad gives about
								// 5.71°.
								this.Agd = this.Ag * 180.0 / Math.PI;
								// A purlin at distance d along the slope from the ridge sits at y
								// = mid-width ± d·cos(Ag) and z = ridge − d·sin(Ag). The sign of
								// Agd matches the slope side.
								this.y10 = this.Macro[13] + this.Macro[1] / 2.0 + this.Macro[19] * Math.Cos(this.Ag);
								this.z10 = this.Macro[4] - this.Macro[19] * Math.Sin(this.Ag);
								this.x10 = this.Macro[12] + this.Macro[11] + this.Macro[22];
								// The east stub runs from Macro[22] beyond the far frame back to
								// the far frame.
								this.x20 = this.x10 - this.Macro[22];
								this.PannesBatTRANS();
								// The south slope uses the negative angle and the mirrored y. z10
								// and the x range are unchanged from the north call.
								this.Agd = -this.Ag * 180.0 / Math.PI;
								this.y10 = this.Macro[13] + this.Macro[1] / 2.0 - this.Macro[19] * Math.Cos(this.Ag);
								this.PannesBatTRANS();
							}
							// The top purlin on each slope is split per bay, from the far end back
							// to the first frame, like the runway beams.
							this.Agd = this.Ag * 180.0 / Math.PI;
							this.y10 = this.Macro[13] + this.Macro[1] / 2.0 + this.Macro[19] * Math.Cos(this.Ag);
							this.z10 = this.Macro[4] - this.Macro[19] * Math.Sin(this.Ag);
							this.x10 = this.Macro[12] + this.Macro[11];
							this.x20 = this.x10 - this.Macro1[(int)Math.Round(this.Macro[9])];
							this.PannesBatTRANS();
							for (this.i = (int)Math.Round(this.Macro[9] - 1.0); this.i >= 1; this.i--)
							{
								this.x10 = this.x20;
								this.x20 -= this.Macro1[this.i];
								this.PannesBatTRANS();
							}
							// For the south line, only Agd and y10 change. z10 still holds the top
							// purlin level set for the north slope.
							this.Agd = -this.Ag * 180.0 / Math.PI;
							this.y10 = this.Macro[13] + this.Macro[1] / 2.0 - this.Macro[19] * Math.Cos(this.Ag);
							this.x10 = this.Macro[12] + this.Macro[11];
							this.x20 = this.x10 - this.Macro1[(int)Math.Round(this.Macro[9])];
							this.PannesBatTRANS();
							for (this.i = (int)Math.Round(this.Macro[9] - 1.0); this.i >= 1; this.i--)
							{
								this.x10 = this.x20;
								this.x20 -= this.Macro1[this.i];
								this.PannesBatTRANS();
							}
							// After the loop, x20 equals Macro[12], so the west stub starts at the
							// first frame and runs Macro[21] further west.
							if (this.Macro[21] != 0.0)
							{
								this.Agd = this.Ag * 180.0 / Math.PI;
								this.y10 = this.Macro[13] + this.Macro[1] / 2.0 + this.Macro[19] * Math.Cos(this.Ag);
								this.z10 = this.Macro[4] - this.Macro[19] * Math.Sin(this.Ag);
								this.x10 = this.x20;
								this.x20 -= this.Macro[21];
								this.PannesBatTRANS();
								this.Agd = -this.Ag * 180.0 / Math.PI;
								this.y10 = this.Macro[13] + this.Macro[1] / 2.0 - this.Macro[19] * Math.Cos(this.Ag);
								this.PannesBatTRANS();
							}
							// The bottom purlins repeat the same pattern of stubs and bay
							// segments, at Macro[23] − Macro[20] along the slope. For example,
							// 10050 − 200 = 9850 from the ridge.
							if (this.Macro[22] != 0.0)
							{
								this.Agd = this.Ag * 180.0 / Math.PI;
								// The lowest purlin sits at Macro[23] − Macro[20], measured along
								// the slope from the ridge.
								this.y10 = this.Macro[13] + this.Macro[1] / 2.0 + (this.Macro[23] - this.Macro[20]) * Math.Cos(this.Ag);
								this.z10 = this.Macro[4] - (this.Macro[23] - this.Macro[20]) * Math.Sin(this.Ag);
								this.x10 = this.Macro[12] + this.Macro[11] + this.Macro[22];
								this.x20 = this.x10 - this.Macro[22];
								this.PannesBatTRANS();
								this.Agd = -this.Ag * 180.0 / Math.PI;
								this.y10 = this.Macro[13] + this.Macro[1] / 2.0 - (this.Macro[23] - this.Macro[20]) * Math.Cos(this.Ag);
								this.PannesBatTRANS();
							}
							this.Agd = this.Ag * 180.0 / Math.PI;
							this.y10 = this.Macro[13] + this.Macro[1] / 2.0 + (this.Macro[23] - this.Macro[20]) * Math.Cos(this.Ag);
							this.z10 = this.Macro[4] - (this.Macro[23] - this.Macro[20]) * Math.Sin(this.Ag);
							this.x10 = this.Macro[12] + this.Macro[11];
							this.x20 = this.x10 - this.Macro1[(int)Math.Round(this.Macro[9])];
							this.PannesBatTRANS();
							for (this.i = (int)Math.Round(this.Macro[9] - 1.0); this.i >= 1; this.i--)
							{
								this.x10 = this.x20;
								this.x20 -= this.Macro1[this.i];
								this.PannesBatTRANS();
							}
							this.Agd = -this.Ag * 180.0 / Math.PI;
							this.y10 = this.Macro[13] + this.Macro[1] / 2.0 - (this.Macro[23] - this.Macro[20]) * Math.Cos(this.Ag);
							this.x10 = this.Macro[12] + this.Macro[11];
							this.x20 = this.x10 - this.Macro1[(int)Math.Round(this.Macro[9])];
							this.PannesBatTRANS();
							for (this.i = (int)Math.Round(this.Macro[9] - 1.0); this.i >= 1; this.i--)
							{
								this.x10 = this.x20;
								this.x20 -= this.Macro1[this.i];
								this.PannesBatTRANS();
							}
							if (this.Macro[21] != 0.0)
							{
								this.Agd = this.Ag * 180.0 / Math.PI;
								this.y10 = this.Macro[13] + this.Macro[1] / 2.0 + (this.Macro[23] - this.Macro[20]) * Math.Cos(this.Ag);
								this.z10 = this.Macro[4] - (this.Macro[23] - this.Macro[20]) * Math.Sin(this.Ag);
								this.x10 = this.x20;
								this.x20 -= this.Macro[21];
								this.PannesBatTRANS();
								this.Agd = -this.Ag * 180.0 / Math.PI;
								this.y10 = this.Macro[13] + this.Macro[1] / 2.0 - (this.Macro[23] - this.Macro[20]) * Math.Cos(this.Ag);
								this.PannesBatTRANS();
							}
							this.regenere();
							do
							{
								Module1.MsStyle = Conversions.ToString(0);
								Module1.MsQuest = "POSITION des PANNES HAUTES et BASSES :";
								Module1.MsNBt = 2;
								Module1.MsBtLab[1] = "CORRECT";
								Module1.MsBtLab[2] = "Recommencer";
								Module1.MsBtFocus = 1;
								Module1.MsBtResu = 0;
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							// "Recommencer" removes every purlin drawn in this stage and starts
							// over from the purlin question, with Macro[17] to Macro[30] cleared
							// again.
							if (Module1.MsBtResu == 2)
							{
								this.Pex1 = this.Pex1sos;
								this.regenere();
							}
							else
							{
								this.Macro[24] = 0.0;
								// Macro[25] is the length still free between the top and bottom
								// purlins, rounded to 0.1 mm. Macro[24] counts the intermediate
								// purlins and Macro[27] is the running distance from the ridge.
								this.Macro[25] = Math.Round(this.Macro[23] - this.Macro[19] - this.Macro[20], 1);
								this.Macro[26] = 0.0;
								this.Macro[27] = this.Macro[19];
								this.Macro[28] = 0.0;
								this.Macro[29] = 0.0;
								// Macro2[1..3] record the top, bottom and full slope stations.
								// Intermediate stations are stored from index 11 up, because
								// Macro21 starts at 10 and is increased before use.
								this.Macro2[1] = this.Macro[19];
								this.Macro2[2] = Math.Round(this.Macro[23] - this.Macro[20], 0);
								this.Macro2[3] = Math.Round(this.Macro[23], 0);
								this.Macro21 = 10.0;
								// Intermediate purlins are asked one at a time. The prompt shows
								// the next number and the length still free, and opens at the last
								// spacing entered.
								while (true)
								{
									while (true)
									{
										Module1.MsStyle = Conversions.ToString(11);
										Module1.MsQuest = "Distance PANNE intermédiaire N° " + Conversions.ToString(this.Macro[24] + 1.0) + " de la panne précédente ?\n... il reste " + Conversions.ToString(this.Macro[25]) + " mm\n( 0 si FIN, -1 efface dernière série )";
										Module1.MsBtResu = 0;
										Module1.MsInput = this.Macro[26];
										My.MyProject.Forms.MyMsgBox.ShowDialog();
										// Without a button press, the same purlin is asked again
										// and nothing changes.
										if (Module1.MsBtResu == 0)
										{
											continue;
										}
										this.Macro[26] = Module1.MsInput;
										// A spacing larger than the remaining length, or below −1,
										// is asked again. A value of 0 ends the series and −1
										// steps back one purlin.
										if (this.Macro[26] < -1.0 || this.Macro[26] > this.Macro[25])
										{
											continue;
										}
										if (this.Macro[26] != -1.0)
										{
											break;
										}
										// With no intermediate purlin placed yet, −1 does nothing,
										// and the prompt is shown again.
										if (this.Macro[24] > 0.0)
										{
											// The step back undoes the counters using Macro[29],
											// the latest spacing, then takes the spacing before it
											// from the stations stored in Macro2. Macro[28] is the
											// member count removed from Pex1.
											this.Pex1 = (int)Math.Round(this.Pex1 - this.Macro[28]);
											this.Macro[24] = this.Macro[24] - 1.0;
											this.Macro21--;
											this.Macro[25] = this.Macro[25] + this.Macro[29];
											this.Macro[27] = this.Macro[27] - this.Macro[29];
											// For example, with stations 1650 at index 11 and 3150
											// at index 12, stepping back leaves Macro21 at 11.
											// Macro[29] becomes 1650 − Macro2[1] = 1650 − 150 =
											// 1500, the spacing that the next step back will undo.
											this.Macro[29] = this.Macro2[(int)Math.Round(this.Macro21)] - this.Macro2[this.Macro21 > 11.0 ? (int)Math.Round(this.Macro21 - 1.0) : 1];
											this.regenere();
										}
									}
									// A spacing of 0 ends the series and goes to the confirmation
									// below.
									if (this.Macro[26] == 0.0)
									{
										break;
									}
									// For example, a spacing of 1500 after a top distance of 150
									// gives a station of 1650. It leaves 9700 − 1500 = 8200 mm
									// free and stores 1650 at Macro2[11].
									this.Macro[28] = 0.0;
									this.Macro[29] = this.Macro[26];
									this.Macro[24] = this.Macro[24] + 1.0;
									this.Macro[25] = this.Macro[25] - this.Macro[26];
									this.Macro[27] = this.Macro[27] + this.Macro[26];
									this.Macro21++;
									this.Macro2[(int)Math.Round(this.Macro21)] = this.Macro[27];
									// Each intermediate purlin is drawn with the same stubs and
									// bay segments as the top and bottom ones, at station
									// Macro[27].
									if (this.Macro[22] != 0.0)
									{
										this.Agd = this.Ag * 180.0 / Math.PI;
										this.y10 = this.Macro[13] + this.Macro[1] / 2.0 + this.Macro[27] * Math.Cos(this.Ag);
										this.z10 = this.Macro[4] - this.Macro[27] * Math.Sin(this.Ag);
										this.x10 = this.Macro[12] + this.Macro[11] + this.Macro[22];
										this.x20 = this.x10 - this.Macro[22];
										this.PannesBatTRANS();
										this.Agd = -this.Ag * 180.0 / Math.PI;
										this.y10 = this.Macro[13] + this.Macro[1] / 2.0 - this.Macro[27] * Math.Cos(this.Ag);
										this.PannesBatTRANS();
									}
									this.Agd = this.Ag * 180.0 / Math.PI;
									this.y10 = this.Macro[13] + this.Macro[1] / 2.0 + this.Macro[27] * Math.Cos(this.Ag);
									this.z10 = this.Macro[4] - this.Macro[27] * Math.Sin(this.Ag);
									this.x10 = this.Macro[12] + this.Macro[11];
									this.x20 = this.x10 - this.Macro1[(int)Math.Round(this.Macro[9])];
									this.PannesBatTRANS();
									for (this.i = (int)Math.Round(this.Macro[9] - 1.0); this.i >= 1; this.i--)
									{
										this.x10 = this.x20;
										this.x20 -= this.Macro1[this.i];
										this.PannesBatTRANS();
									}
									this.Agd = -this.Ag * 180.0 / Math.PI;
									this.y10 = this.Macro[13] + this.Macro[1] / 2.0 - this.Macro[27] * Math.Cos(this.Ag);
									this.z10 = this.Macro[4] - this.Macro[27] * Math.Sin(this.Ag);
									this.x10 = this.Macro[12] + this.Macro[11];
									this.x20 = this.x10 - this.Macro1[(int)Math.Round(this.Macro[9])];
									this.PannesBatTRANS();
									for (this.i = (int)Math.Round(this.Macro[9] - 1.0); this.i >= 1; this.i--)
									{
										this.x10 = this.x20;
										this.x20 -= this.Macro1[this.i];
										this.PannesBatTRANS();
									}
									if (this.Macro[21] != 0.0)
									{
										this.Agd = this.Ag * 180.0 / Math.PI;
										this.y10 = this.Macro[13] + this.Macro[1] / 2.0 + this.Macro[27] * Math.Cos(this.Ag);
										this.z10 = this.Macro[4] - this.Macro[27] * Math.Sin(this.Ag);
										this.x10 = this.x20;
										this.x20 -= this.Macro[21];
										this.PannesBatTRANS();
										this.Agd = -this.Ag * 180.0 / Math.PI;
										this.y10 = this.Macro[13] + this.Macro[1] / 2.0 - this.Macro[27] * Math.Cos(this.Ag);
										this.PannesBatTRANS();
									}
									// The drawing is regenerated after each purlin, so every new
									// purlin shows before the next spacing is asked.
									this.regenere();
								}
								do
								{
									Module1.MsStyle = Conversions.ToString(0);
									Module1.MsQuest = " PANNES INTERMEDIAIRES :";
									Module1.MsNBt = 2;
									Module1.MsBtLab[1] = "CORRECT";
									Module1.MsBtLab[2] = "Recommencer";
									Module1.MsBtFocus = 1;
									Module1.MsBtResu = 0;
									My.MyProject.Forms.MyMsgBox.ShowDialog();
								}
								while (Module1.MsBtResu == 0);
								// "Recommencer" here restores Pex1 to before the top purlins and
								// returns to the start of the purlin stage, not just to the
								// intermediate series.
								if (Module1.MsBtResu != 2)
								{
									break;
								}
								this.Pex1 = this.Pex1sos;
								this.regenere();
							}
						}
						// The parapet stage has the same structure: clear its settings, ask yes or
						// no, draw, then confirm or restart from a saved Pex1.
						while (true)
						{
							this.Pex1sos = this.Pex1;
							// Macro[50] to Macro[59] are the parapet settings. They are cleared on
							// every restart of this stage.
							this.i = 50;
							do
							{
								this.Macro[this.i] = 0.0;
								this.i++;
							}
							while (this.i <= 59);
							Module1.MsStyle = Conversions.ToString(0);
							Module1.MsQuest = "Y A T'IL des ACROTERES ? ";
							Module1.MsNBt = 2;
							Module1.MsBtLab[1] = "Oui";
							Module1.MsBtLab[2] = "Non";
							Module1.MsBtFocus = 1;
							Module1.MsBtResu = 0;
							My.MyProject.Forms.MyMsgBox.ShowDialog();
							if (Module1.MsBtResu == 2 || Module1.MsBtResu == 0)
							{
								this.Macro[50] = 0.0;
								break;
							}
							this.Macro[50] = 1.0;
							// The post top level must be non-zero and not below the eave.
							do
							{
								do
								{
									Module1.MsStyle = Conversions.ToString(11);
									Module1.MsQuest = "Niveau SUR BAIONNETTE (deduit lisse acrotère) ? ";
									Module1.MsBtResu = 0;
									Module1.MsInput = this.Macro[52];
									My.MyProject.Forms.MyMsgBox.ShowDialog();
								}
								while (Module1.MsBtResu == 0);
								this.Macro[52] = Module1.MsInput;
							}
							while (this.Macro[52] == 0.0 || this.Macro[52] < this.Macro[3]);
							this.AideDO = "Aide_isical_extraitcata.bmp";
							this.Aide();
							while (true)
							{
								Module1.MsStyle = Conversions.ToString(11);
								Module1.MsQuest = "Code profil BAIONNETTE ?";
								Module1.MsInput = this.Macro[51];
								My.MyProject.Forms.MyMsgBox.ShowDialog();
								this.Macro[51] = Module1.MsInput;
								if (this.Macro[51] < 1.0 || this.Macro[51] > 999.0 || Conversion.Int(this.Macro[51]) != this.Macro[51])
								{
									continue;
								}
								this.NomProfil = Module1.TableauDeStruct[(int)Math.Round(this.Macro[51])].nom;
								this.Qdo = Conversions.ToString(this.NomProfil[0]);
								if (Operators.CompareString(this.Qdo, "I", false) == 0 || Operators.CompareString(this.Qdo, "H", false) == 0)
								{
									break;
								}
								Interaction.MsgBox("BAIONNETTE en I ou H seulement !", MsgBoxStyle.OkOnly, "Dorvivel");
							}
							// Macro[53] is the post depth and Macro[54] its width. The width is
							// used below to shorten the low rails between posts.
							this.Macro[53] = Module1.TableauDeStruct[(int)Math.Round(this.Macro[51])].hauteur;
							this.Macro[54] = Module1.TableauDeStruct[(int)Math.Round(this.Macro[51])].largeur;
							this.PictureBox68.Visible = false;
							do
							{
								do
								{
									Module1.MsStyle = Conversions.ToString(22);
									Module1.MsQuest = "LETTRES REPERAGE des  BAIONNETTES ?\n(3 lettres maxi)";
									Module1.MsBtResu = 0;
									Module1.MsInputSt = this.RepBa;
									My.MyProject.Forms.MyMsgBox.ShowDialog();
								}
								while (Module1.MsBtResu == 0);
								this.RepBa = Module1.MsInputSt;
							}
							while (Strings.Len(this.RepBa) > 3);
							// Ag is worked out again from the frame answers, as in the purlin
							// stage.
							this.Ag = Math.Atan((this.Macro[4] - this.Macro[3]) / (this.Macro[1] / 2.0));
							this.CodeProfil = (int)Math.Round(this.Macro[51]);
							this.CodeForme = 2;
							this.Repdo = this.RepBa;
							this.x10 = this.Macro[11] + this.Macro[12];
							this.y10 = 0.0 + this.Macro[13];
							// Each parapet post runs from the eave level (raised as for the
							// columns when the heads are straight) up to the level given. Posts
							// are placed at every frame on both sides.
							this.z20 = this.Macro[52];
							if (this.Macro[100] == 0.0)
							{
								this.z10 = this.Macro[3];
							}
							else
							{
								this.z10 = this.Macro[3] + this.Hpo * Math.Tan(this.Ag);
							}
							this.GammeCoul = 2;
							this.Teinte8 = 72;
							this.Teinte9 = 74;
							this.Teinte11 = 71;
							this.Agpex = 0.0;
							this.SRpoteauTRANS();
							// With sloped heads, SR3poteauTRANS receives the same eave and ridge
							// points that SR2poteauTRANS received for the columns.
							if (this.Macro[100] == 0.0)
							{
								this.x3 = this.x10;
								this.y3 = this.Macro[13];
								this.z3 = this.Macro[3];
								this.x4 = this.x10;
								this.y4 = this.Macro[13] + this.Macro[1] / 2.0;
								this.z4 = this.Macro[4];
								this.SR3poteauTRANS();
							}
							// The north post is placed and turned exactly like the north column.
							this.y10 += this.Macro[1];
							this.Agpex = 180.0;
							this.SRpoteauTRANS();
							if (this.Macro[100] == 0.0)
							{
								this.x3 = this.x10;
								this.y3 = this.Macro[13] + this.Macro[1];
								this.z3 = this.Macro[3];
								this.x4 = this.x10;
								this.y4 = this.Macro[13] + this.Macro[1] / 2.0;
								this.z4 = this.Macro[4];
								this.SR3poteauTRANS();
							}
							if (this.Macro[9] != 0.0)
							{
								// As with the columns, one post pair is added at each remaining
								// frame, walking back from the far end.
								for (this.i = 1; this.i <= (int)Math.Round(this.Macro[9]); this.i++)
								{
									this.x10 -= this.Macro1[(int)Math.Round(this.Macro[9] + 1.0 - this.i)];
									this.y10 = 0.0 + this.Macro[13];
									this.Agpex = 0.0;
									this.SRpoteauTRANS();
									if (this.Macro[100] == 0.0)
									{
										this.x3 = this.x10;
										this.y3 = this.Macro[13];
										this.z3 = this.Macro[3];
										this.x4 = this.x10;
										this.y4 = this.Macro[13] + this.Macro[1] / 2.0;
										this.z4 = this.Macro[4];
										this.SR3poteauTRANS();
									}
									this.y10 += this.Macro[1];
									this.Agpex = 180.0;
									this.SRpoteauTRANS();
									if (this.Macro[100] == 0.0)
									{
										this.x3 = this.x10;
										this.y3 = this.Macro[13] + this.Macro[1];
										this.z3 = this.Macro[3];
										this.x4 = this.x10;
										this.y4 = this.Macro[13] + this.Macro[1] / 2.0;
										this.z4 = this.Macro[4];
										this.SR3poteauTRANS();
									}
								}
							}
							this.regenere();
							this.AideDO = "Aide_isical_extraitcata.bmp";
							this.Aide();
							// sansLisse is set when the user enters code 0 for the top or the low
							// rail. It skips that rail and everything after it in this stage.
							bool sansLisse = false;
							// The top rail prompt opens at the default in Macro[55]. An answer of
							// 0 leaves the loop at once and marks the stage as having no rails.
							while (true)
							{
								Module1.MsStyle = Conversions.ToString(11);
								Module1.MsQuest = "Code profil LISSE SUPERIEURE (U à plat ou TUBE à plat) ? \n (0 = pas de LISSE) ";
								Module1.MsInput = this.Macro[55];
								My.MyProject.Forms.MyMsgBox.ShowDialog();
								this.Macro[55] = Module1.MsInput;
								if (this.Macro[55] == 0.0)
								{
									sansLisse = true;
									break;
								}
								if (this.Macro[55] < 1.0 || this.Macro[55] > 999.0 || Conversion.Int(this.Macro[55]) != this.Macro[55])
								{
									continue;
								}
								this.NomProfil = Module1.TableauDeStruct[(int)Math.Round(this.Macro[55])].nom;
								this.Qdo = Conversions.ToString(this.NomProfil[0]);
								// Rails accept only U or tube profiles, which are the names
								// starting with U or T.
								if (Operators.CompareString(this.Qdo, "U", false) == 0 || Operators.CompareString(this.Qdo, "T", false) == 0)
								{
									break;
								}
								Interaction.MsgBox("LISSE en U ou TUBE seulement !", MsgBoxStyle.OkOnly, "Dorvivel");
							}
							if (!sansLisse)
							{
								// Macro[58] is the top rail depth and Macro[59] its width. The
								// width raises tubes and the depth sets the low rails in from the
								// top rail.
								this.Macro[58] = Module1.TableauDeStruct[(int)Math.Round(this.Macro[55])].hauteur;
								this.Macro[59] = Module1.TableauDeStruct[(int)Math.Round(this.Macro[55])].largeur;
								this.PictureBox68.Visible = false;
								do
								{
									do
									{
										Module1.MsStyle = Conversions.ToString(22);
										Module1.MsQuest = "LETTRES REPERAGE des LISSES ACROTERES ?\n(3 lettres maxi)";
										Module1.MsBtResu = 0;
										Module1.MsInputSt = this.RepLa;
										My.MyProject.Forms.MyMsgBox.ShowDialog();
									}
									while (Module1.MsBtResu == 0);
									this.RepLa = Module1.MsInputSt;
								}
								while (Strings.Len(this.RepLa) > 3);
								// Any overhang is accepted, including 0 and negative values.
								do
								{
									Module1.MsStyle = Conversions.ToString(11);
									Module1.MsQuest = "DEBORD extérieur LISSE par rapport au BORD extérieur baîonnette ? ";
									Module1.MsBtResu = 0;
									Module1.MsInput = this.Macro[56];
									My.MyProject.Forms.MyMsgBox.ShowDialog();
								}
								while (Module1.MsBtResu == 0);
								this.Macro[56] = Module1.MsInput;
								// The parapet rails take the same colour set as the runway beams.
								this.GammeCoul = 1;
								this.Teinte8 = 32;
								this.Teinte9 = 34;
								this.Teinte11 = 30;
								this.CodeProfil = (int)Math.Round(this.Macro[55]);
								this.Repdo = this.RepLa;
								// A tube is raised by half its width so that its underside sits at
								// the level given. A U is placed directly at that level.
								if (Operators.CompareString(this.Qdo, "T", false) == 0)
								{
									this.z10 = this.Macro[52] + this.Macro[59] / 2.0;
								}
								else
								{
									this.z10 = this.Macro[52];
								}
								this.z20 = this.z10;
								// For a tube, the shape code is 1 on both sides. For a U, it is 3
								// on the south side and 4 on the north side.
								if (Operators.CompareString(this.Qdo, "T", false) == 0)
								{
									this.CodeForme = 1;
								}
								else
								{
									this.CodeForme = 3;
								}
								// The top rails stand out by Macro[56] beyond the outer post
								// faces. They are turned +90° on the south side and −90° on the
								// north side, so their shape codes mirror between the sides.
								this.y10 = this.Macro[13] - this.Macro[56];
								this.y20 = this.y10;
								// The south top rail is split per bay from the far end, like the
								// runway beams, with Agpex set to +90 for each segment.
								this.x10 = this.Macro[12] + this.Macro[11];
								this.x20 = this.x10 - this.Macro1[(int)Math.Round(this.Macro[9])];
								this.Agpex = 90.0;
								this.SRroulementTRANS();
								for (this.i = (int)Math.Round(this.Macro[9] - 1.0); this.i >= 1; this.i--)
								{
									this.x10 = this.x20;
									this.x20 -= this.Macro1[this.i];
									this.Agpex = 90.0;
									this.SRroulementTRANS();
								}
								if (Operators.CompareString(this.Qdo, "T", false) == 0)
								{
									this.CodeForme = 1;
								}
								else
								{
									this.CodeForme = 4;
								}
								this.y10 = this.Macro[13] + this.Macro[1] + this.Macro[56];
								this.y20 = this.y10;
								this.x10 = this.Macro[12] + this.Macro[11];
								this.x20 = this.x10 - this.Macro1[(int)Math.Round(this.Macro[9])];
								this.Agpex = -90.0;
								this.SRroulementTRANS();
								for (this.i = (int)Math.Round(this.Macro[9] - 1.0); this.i >= 1; this.i--)
								{
									this.x10 = this.x20;
									this.x20 -= this.Macro1[this.i];
									this.Agpex = -90.0;
									this.SRroulementTRANS();
								}
								this.regenere();
								this.AideDO = "Aide_isical_extraitcata.bmp";
								this.Aide();
								// The low rail prompt opens at 0, so accepting it unchanged means
								// no low rail.
								while (true)
								{
									Module1.MsStyle = Conversions.ToString(11);
									Module1.MsQuest = "Code profil LISSE BASSE (U à plat ou TUBE à plat) ? \n (0 = pas de LISSE BASSE) ";
									Module1.MsInput = 0.0;
									My.MyProject.Forms.MyMsgBox.ShowDialog();
									this.Macro[57] = Module1.MsInput;
									if (this.Macro[57] == 0.0)
									{
										// Setting sansLisse here skips only the low rail, because
										// the top rails are already drawn.
										sansLisse = true;
										break;
									}
									if (this.Macro[57] < 1.0 || this.Macro[57] > 999.0 || Conversion.Int(this.Macro[57]) != this.Macro[57])
									{
										continue;
									}
									this.NomProfil = Module1.TableauDeStruct[(int)Math.Round(this.Macro[57])].nom;
									this.Qdo = Conversions.ToString(this.NomProfil[0]);
									if (Operators.CompareString(this.Qdo, "U", false) == 0 || Operators.CompareString(this.Qdo, "T", false) == 0)
									{
										break;
									}
									Interaction.MsgBox("LISSE en U ou TUBE seulement !", MsgBoxStyle.OkOnly, "Dorvivel");
								}
								if (!sansLisse)
								{
									// Macro[60] is the low rail width. It raises a tube low rail
									// in the same way as the top rail.
									this.Macro[60] = Module1.TableauDeStruct[(int)Math.Round(this.Macro[57])].largeur;
									this.PictureBox68.Visible = false;
									// The underside of the low rail must be non-zero and lie
									// between the eave and the post top.
									do
									{
										do
										{
											Module1.MsStyle = Conversions.ToString(11);
											Module1.MsQuest = "Niveau SOUS LISSE BASSE ? ";
											Module1.MsBtResu = 0;
											Module1.MsInput = this.Macro[61];
											My.MyProject.Forms.MyMsgBox.ShowDialog();
										}
										while (Module1.MsBtResu == 0);
										this.Macro[61] = Module1.MsInput;
									}
									while (this.Macro[61] == 0.0 || this.Macro[61] < this.Macro[3] || this.Macro[61] > this.Macro[52]);
									this.CodeProfil = (int)Math.Round(this.Macro[57]);
									this.Repdo = this.RepLa;
									// Qdo now holds the first letter of the low rail name, so the
									// tube or U tests below follow the low rail profile, not the
									// top one.
									if (Operators.CompareString(this.Qdo, "T", false) == 0)
									{
										this.z10 = this.Macro[61] + this.Macro[60] / 2.0;
									}
									else
									{
										this.z10 = this.Macro[61];
									}
									this.z20 = this.z10;
									if (Operators.CompareString(this.Qdo, "T", false) == 0)
									{
										this.CodeForme = 1;
									}
									else
									{
										this.CodeForme = 4;
									}
									// Low rails sit inside the top rail, set in by the top rail's
									// depth (Macro[58]). Each one is shortened by half a post
									// width (Macro[54] / 2) at each end so it fits between the
									// posts.
									this.y10 = this.Macro[13] - this.Macro[56] + this.Macro[58];
									this.y20 = this.y10;
									// For example, with the far frame at 18000, a bay of 6000 and
									// a post width of 200, the first segment runs from 17900 to
									// 12100. The next one starts at 12100 − 200 = 11900.
									this.x10 = this.Macro[12] + this.Macro[11] - this.Macro[54] / 2.0;
									this.x20 = this.x10 - this.Macro1[(int)Math.Round(this.Macro[9])] + this.Macro[54];
									this.Agpex = -90.0;
									this.SRroulementTRANS();
									for (this.i = (int)Math.Round(this.Macro[9] - 1.0); this.i >= 1; this.i--)
									{
										this.x10 = this.x20 - this.Macro[54];
										this.x20 = this.x10 - this.Macro1[this.i] + this.Macro[54];
										this.Agpex = -90.0;
										this.SRroulementTRANS();
									}
									if (Operators.CompareString(this.Qdo, "T", false) == 0)
									{
										this.CodeForme = 1;
									}
									else
									{
										this.CodeForme = 3;
									}
									// The north low rail mirrors the south one. It is set inward
									// from the north top rail by the same depth, with the rotation
									// and U shape code swapped.
									this.y10 = this.Macro[13] + this.Macro[1] + this.Macro[56] - this.Macro[58];
									this.y20 = this.y10;
									this.x10 = this.Macro[12] + this.Macro[11] - this.Macro[54] / 2.0;
									this.x20 = this.x10 - this.Macro1[(int)Math.Round(this.Macro[9])] + this.Macro[54];
									this.Agpex = 90.0;
									this.SRroulementTRANS();
									for (this.i = (int)Math.Round(this.Macro[9] - 1.0); this.i >= 1; this.i--)
									{
										this.x10 = this.x20 - this.Macro[54];
										this.x20 = this.x10 - this.Macro1[this.i] + this.Macro[54];
										this.Agpex = 90.0;
										this.SRroulementTRANS();
									}
									this.regenere();
									this.PictureBox68.Visible = false;
								}
							}
							do
							{
								Module1.MsStyle = Conversions.ToString(0);
								Module1.MsQuest = "L'ACROTERE est CORRECT et ON CONTINUE ?";
								Module1.MsNBt = 2;
								Module1.MsBtLab[1] = "CORRECT";
								Module1.MsBtLab[2] = "Recommencer";
								Module1.MsBtFocus = 1;
								Module1.MsBtResu = 0;
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							if (Module1.MsBtResu != 2)
							{
								break;
							}
							// "Recommencer" removes the posts and rails of this stage and asks the
							// parapet question again with Macro[50] to Macro[59] cleared.
							this.Pex1 = this.Pex1sos;
							this.regenere();
						}
						while (true)
						{
							// This stage restores epu1 rather than Pex1, so a restart discards
							// only what was added to that other list.
							this.epu1sos = this.epu1;
							// Only Macro[70] to Macro[79] are cleared. The building answers used
							// to place the footings stay as they are.
							this.i = 70;
							do
							{
								this.Macro[this.i] = 0.0;
								this.i++;
							}
							while (this.i <= 79);
							Module1.MsStyle = Conversions.ToString(0);
							Module1.MsQuest = "VOULEZ-VOUS REPRESENTER les MASSIFS BETON ? ";
							Module1.MsNBt = 2;
							Module1.MsBtLab[1] = "Oui";
							Module1.MsBtLab[2] = "Non";
							Module1.MsBtFocus = 1;
							Module1.MsBtResu = 0;
							My.MyProject.Forms.MyMsgBox.ShowDialog();
							// "Non", or closing without a button, skips the footings and goes
							// straight to the closing calls.
							if (Module1.MsBtResu == 2 || Module1.MsBtResu == 0)
							{
								break;
							}
							// The length, width and height of the footing are asked without range
							// checks. Each prompt opens at the value from the previous pass.
							do
							{
								Module1.MsStyle = Conversions.ToString(11);
								Module1.MsQuest = "LONGUEUR MASSIF (sens X longitudinal) ? ";
								Module1.MsBtResu = 0;
								Module1.MsInput = this.Macro[71];
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							this.Macro[71] = Module1.MsInput;
							do
							{
								Module1.MsStyle = Conversions.ToString(11);
								Module1.MsQuest = "LARGEUR MASSIF (sens Y transversal) ? ";
								Module1.MsBtResu = 0;
								Module1.MsInput = this.Macro[72];
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							this.Macro[72] = Module1.MsInput;
							do
							{
								Module1.MsStyle = Conversions.ToString(11);
								Module1.MsQuest = "HAUTEUR MASSIF (sens Z vertical) ? ";
								Module1.MsBtResu = 0;
								Module1.MsInput = this.Macro[70];
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							this.Macro[70] = Module1.MsInput;
							// The footing top prompt opens at the column foot level, and its
							// answer is kept in Macro[73], not in Macro[2].
							do
							{
								Module1.MsStyle = Conversions.ToString(11);
								Module1.MsQuest = "Niveau SUR massifs ? ";
								Module1.MsBtResu = 0;
								Module1.MsInput = this.Macro[2];
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							this.Macro[73] = Module1.MsInput;
							this.q = 252.0;
							// The footing size goes into Lg1 (along x), Lg2 (along y) and h
							// (height), and z10 takes the top level, before each
							// MassifsBatiment2pentes call.
							this.Lg1 = this.Macro[71];
							this.Lg2 = this.Macro[72];
							this.h = this.Macro[70];
							this.z10 = this.Macro[73];
							this.x10 = this.Macro[11] + this.Macro[12];
							// Footings are centred at mid-depth of each column (Hpo / 2 in from
							// the outer face), at every frame on both sides.
							this.y10 = this.Macro[13] + this.Hpo / 2.0;
							this.MassifsBatiment2pentes();
							for (this.i = 1; this.i <= (int)Math.Round(this.Macro[9]); this.i++)
							{
								this.x10 -= this.Macro1[(int)Math.Round(this.Macro[9] + 1.0 - this.i)];
								this.MassifsBatiment2pentes();
							}
							// The north footings start again from the far end, Hpo / 2 in from the
							// north outer face.
							this.x10 = this.Macro[11] + this.Macro[12];
							this.y10 = this.Macro[1] + this.Macro[13] - this.Hpo / 2.0;
							this.MassifsBatiment2pentes();
							for (this.i = 1; this.i <= (int)Math.Round(this.Macro[9]); this.i++)
							{
								this.x10 -= this.Macro1[(int)Math.Round(this.Macro[9] + 1.0 - this.i)];
								this.MassifsBatiment2pentes();
							}
							// The drawing is regenerated before the footings are confirmed, so the
							// user sees them when asked.
							this.regenere();
							this.AideDO = "Aide_PortiqueTRANS_2.bmp";
							this.Aide();
							do
							{
								Module1.MsStyle = Conversions.ToString(0);
								Module1.MsQuest = "Les MASSIFS sont CORRECTS et ON CONTINUE ";
								Module1.MsNBt = 2;
								Module1.MsBtLab[1] = "CORRECT";
								Module1.MsBtLab[2] = "Recommencer";
								Module1.MsBtFocus = 1;
								Module1.MsBtResu = 0;
								My.MyProject.Forms.MyMsgBox.ShowDialog();
							}
							while (Module1.MsBtResu == 0);
							if (Module1.MsBtResu != 2)
							{
								break;
							}
							// "Recommencer" restores epu1 and redraws, then asks the footing
							// question again.
							this.epu1 = this.epu1sos;
							this.regenere();
						}
						// This runs after every stage has been accepted or skipped. A single frame
						// or "Annuler" returns earlier and never reaches this point.
						this.SRmacroCOMP();
						this.SRfinMACROmodelise();
					}
				}
			}
		}
	}
}
