/*
 * Drives two parts of the main form: choosing which layout plans ("calepi") are drawn, and the
 * accessory panel (Panel29). Plan display options are read from check boxes and colour swatches
 * into TypCalepi, and the selection state lives in the shared fields VueCalepi, SelecPlan,
 * NOcalepi and the 1-based ListePlan list, which regenere then uses to redraw. The accessory side
 * fills ComboBox7 from the Biac/Biacdo tables and keeps the 1-based current accessory Qa in step
 * with the combo's 0-based index. ButtonCB7 enables only the actions that fit that accessory's
 * state. Accessories can be described, copied to the personal library (BiacB/BiacdoB) or read back
 * from it.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
namespace DravaVia
{
	public partial class Form1 : Form
	{
          /// <summary>
          /// Rebuilds the TypCalepi display settings from the check boxes. Slot 1 is just a 0/1
          /// flag, while slots 2–6 and 8 hold 0 when unticked or the encoded colour of their swatch
          /// when ticked. Slot 7 is always 0. Callers run this before regenere so the redraw uses
          /// the current options.
          /// </summary>
          private void paravuecalepi()
        {
            //pour une vue "calepi"
              if (CheckBox8.Checked == false) { TypCalepi[1] = 0d; }
              else
              {
                  TypCalepi[1] = 1d;
              }
              if (CheckBox9.Checked == false) { TypCalepi[2] = 0d; }
              else
              {
                  // rgbenvers is called only after RR, VV and BB are set, and the code then reads
                  // its result from coul, so these three assignments must stay ahead of it in each
                  // block.
                  RR = (int)Math.Round(Conversion.Val(PictureBox61.BackColor.R));
                  VV = (int)Math.Round(Conversion.Val(PictureBox61.BackColor.G));
                  BB = (int)Math.Round(Conversion.Val(PictureBox61.BackColor.B));
                  rgbenvers();
                  TypCalepi[2] = coul;
              }
              if (CheckBox10.Checked == false) { TypCalepi[3] = 0d; }
              else
              {
                  RR = (int)Math.Round(Conversion.Val(PictureBox62.BackColor.R));
                  VV = (int)Math.Round(Conversion.Val(PictureBox62.BackColor.G));
                  BB = (int)Math.Round(Conversion.Val(PictureBox62.BackColor.B));
                  rgbenvers();
                  TypCalepi[3] = coul;
              }
              if (CheckBox16.Checked == false) { TypCalepi[4] = 0d; }
              else
              {
                  RR = (int)Math.Round(Conversion.Val(PictureBox63.BackColor.R));
                  VV = (int)Math.Round(Conversion.Val(PictureBox63.BackColor.G));
                  BB = (int)Math.Round(Conversion.Val(PictureBox63.BackColor.B));
                  rgbenvers();
                  TypCalepi[4] = coul;
              }
              if (CheckBox17.Checked == false) { TypCalepi[5] = 0d; }
              else
              {
                  RR = (int)Math.Round(Conversion.Val(PictureBox64.BackColor.R));
                  VV = (int)Math.Round(Conversion.Val(PictureBox64.BackColor.G));
                  BB = (int)Math.Round(Conversion.Val(PictureBox64.BackColor.B));
                  rgbenvers();
                  TypCalepi[5] = coul;
              }
              if (CheckBox18.Checked == false) { TypCalepi[6] = 0d; }
              else
              {
                  RR = (int)Math.Round(Conversion.Val(PictureBox65.BackColor.R));
                  VV = (int)Math.Round(Conversion.Val(PictureBox65.BackColor.G));
                  BB = (int)Math.Round(Conversion.Val(PictureBox65.BackColor.B));
                  rgbenvers();
                  TypCalepi[6] = coul;
              }
              // Slot 7 has no check box and is forced to 0 on every call.
              TypCalepi[7] = 0d;
              if (CheckBox19.Checked == false) { TypCalepi[8] = 0d; }
              else
              {
                  RR = (int)Math.Round(Conversion.Val(PictureBox66.BackColor.R));
                  VV = (int)Math.Round(Conversion.Val(PictureBox66.BackColor.G));
                  BB = (int)Math.Round(Conversion.Val(PictureBox66.BackColor.B));
                  rgbenvers();
                  TypCalepi[8] = coul;
              }
              // OssaBardVu is 0 when RadioButton81 is chosen and 1 for any other choice.
              if (RadioButton81.Checked == true) OssaBardVu = 0;
              else OssaBardVu = 1;
              
        }
            /// <summary>
            /// Applies the current display options to the plan view and redraws.
            /// </summary>
            private void Button207_Click(object sender, System.EventArgs e)
		    {
            paravuecalepi();
              regenere();
            }
            /// <summary>
            /// Toggles the existing plan selection on and off without discarding ListePlan. The
            /// button caption stores the current state: "Desactiver" means the selection is active
            /// now and this click turns it off.
            /// </summary>
            private void Button229_Click(object sender, System.EventArgs e)
            {
              Label70.Text = "";
              if (Button229.Text == "Desactiver")
              {
                  Button229.Text = "Activer";
                  Label68.Text = "Une sélection existe, NON ACTIVE";
                  VueCalepi = 0;
                  SelecPlan = 0;
                  regenere();
              }
              else
              {
                  Button229.Text = "Desactiver";
                  Label68.Text = "Une sélection existe, ACTIVE";
                  VueCalepi = 1;
                  SelecPlan = 1;
                  // Options are re-read on activation, so changes made while the view was off take
                  // effect.
                  paravuecalepi();
                  regenere();
              }
            }

            /// <summary>
            /// Selects every plan that is not deleted. A plan counts as deleted when Bd[i,1] is 0,
            /// the same test the step buttons use to report "supprimé". With Ncalepi = 4 and plan 2
            /// deleted, ListePlan becomes 1, 3, 4, ListePlan1 = 3 and the label reads "Plans : 1-
            /// 3- 4- ".
            /// </summary>
            private void Button231_Click(object sender, System.EventArgs e)
            {
              Label68.Text = "Une sélection existe, ACTIVE";
              ListePlan1 = 0;
              for (i = 1; i <= Ncalepi; i++)
              {
                  if (Bd[i, 1] == 0d)
                  {
                  }
                  else
                  {
                      ListePlan1++;
                      ListePlan[ListePlan1] = i;

                  }
              }
              Qdo = "Plans : ";
              for (i = 1; i <= ListePlan1; i++)
              {
                  Qdo += Conversions.ToString(ListePlan[i]) + "- ";

              }
              Label124.Text = Qdo;
              SelecPlan = 1;
              // Single-plan browsing is switched off while the full selection is shown. Button229
              // is shown as "Desactiver" because the selection is already active.
              Button502.Enabled = false;
              Button503.Enabled = false;
              Button501.Enabled = false;
              Button206.Enabled = false;
              Label70.Text = "";
              Button229.Visible = true;
              Button229.Text = "Desactiver";
              VueCalepi = 1;
              paravuecalepi();
              regenere();
            }

            /// <summary>
            /// Starts a new selection from scratch. It empties ListePlan, turns off the plan view
            /// and hides the toggle and add buttons. Only Button503 stays enabled, as the entry
            /// point for browsing one plan at a time.
            /// </summary>
            private void Button230_Click(object sender, System.EventArgs e)
            {
              Label68.Text = "";
              Label70.Text = "";
              ListePlan1 = 0;
              Qdo = "Voir 1 plan, puis rajouter à la sélection ";
              Label124.Text = Qdo;
              Button502.Enabled = false;
              Button503.Enabled = true;
              Button501.Enabled = false;
              Button206.Enabled = false;
              Button206.Visible = false;
              Button229.Visible = false;
              VueCalepi = 0;
              SelecPlan = 0;
              regenere();
            }

            /// <summary>
            /// Steps back one plan. On a deleted plan it only shows the message and does not redraw
            /// or enable Button206, so a deleted plan cannot be added to the selection. On any
            /// other plan, SelecPlan = 0 makes regenere show that plan alone.
            /// </summary>
            private void Button502_Click(object sender, System.EventArgs e)
            {
              NOcalepi--;
              if (Bd[NOcalepi, 1] == 0d) Label70.Text = "PLAN n° " + Conversions.ToString(NOcalepi) + " supprimé !";
              else
              {
                  Label70.Text = "Plan n° " + Conversions.ToString(NOcalepi);
                  SelecPlan = 0;
                  regenere();
                  Button206.Enabled = true;

              }
              // Button bounds are recomputed after every step, which keeps NOcalepi from going
              // below 1 through this button.
              enable502501();
              Button502.Focus();

            }
            /// <summary>
            /// Steps forward one plan, with the same deleted-plan handling as Button502_Click.
            /// </summary>
            private void Button501_Click(object sender, System.EventArgs e)
            {
              NOcalepi++;
              if (Bd[NOcalepi, 1] == 0d) Label70.Text = "PLAN n° " + Conversions.ToString(NOcalepi) + " supprimé !";
              else
              {
                  Label70.Text = "Plan n° " + Conversions.ToString(NOcalepi);
                  SelecPlan = 0;
                  regenere();
                  Button206.Enabled = true;

              }
              enable502501();
              Button501.Focus();

            }
            /// <summary>
            /// Enables stepping only where a neighbour exists. With Ncalepi = 3 and NOcalepi = 3,
            /// Button502 is enabled and Button501 is disabled.
            /// </summary>
            private void enable502501()
            {
              if (NOcalepi > 1) Button502.Enabled = true;
              else
              {
                  Button502.Enabled = false;

              }
              if (NOcalepi < Ncalepi) Button501.Enabled = true;
              else
              {
                  Button501.Enabled = false;

              }
            }
            /// <summary>
            /// Appends the plan being viewed to ListePlan and rewrites the whole label from the
            /// list, for example "Plans : 2-5-". Button206 is then disabled until a step button
            /// lands on a plan that is not deleted. SelecPlan = 1 switches the redraw back to the
            /// selection.
            /// </summary>
            private void Button206_Click(object sender, System.EventArgs e)
            {
              Button229.Visible = true;
              Qdo = "Plans : ";
              ListePlan1++;
              ListePlan[ListePlan1] = NOcalepi;

              for (i = 1; i <= ListePlan1; i++)
              {
                  Qdo += Conversions.ToString(ListePlan[i]) + "-";

              }
              Label124.Text = Qdo;
              Label70.Text = "Plan n° " + Conversions.ToString(NOcalepi);
              SelecPlan = 1;
              Button206.Enabled = false;
              regenere();
            }

            /// <summary>
            /// Opens the accessory panel. With no plans entered, only the plan group GroupBox134 is
            /// disabled, and accessories can still be handled.
            /// </summary>
            private void Button198_Click(object sender, System.EventArgs e)
            {
              if (Ncalepi == 0)
              {
                  Qdo = "Il n'y a pas de calepinage saisi...";
                  Qdo += "\n... vous avez quand-même accès au traitement des accessoires !";
                  Interaction.MsgBox(Qdo, MsgBoxStyle.OkOnly, "Calepinage");
                  GroupBox134.Enabled = false;
                  GroupBox135.Enabled = true;
              }
              else
              {
                  GroupBox134.Enabled = true;
                  GroupBox135.Enabled = true;
              }
              Panel29.Visible = true;
              PanneauDevant(Panel29, System.EventArgs.Empty);
              GroupBox42.Enabled = false;
              TypMesure = 0;
              TypModif = "";
              TypSaisie = "";
              StatusBarPanel1.Text = "";
              StatusBarPanel2.Text = "";
              regenere();
              Button209.Enabled = false;
              Button484.Enabled = false;
              Button210.Enabled = false;
              GroupBox67.Enabled = false;
              Button208.Enabled = true;
              // Counts the rows of Tol. A row whose column 9 is 0 counts as a sheet (tôle) and any
              // other row counts as an accessory, for the summary in Label71.
              Tol1a = 0d;
              Tol1b = 0d;
              for (j = 1; j <= TOL1; j++)
              {
                  if (Tol[j, 9] == 0d) Tol1a++;
                  else
                  {
                      Tol1b++;
                  }
              }
              Label71.Text = Conversions.ToString(Ncalepi) + " plans - " + Conversions.ToString(Tol1a) + " tôles - " + Conversions.ToString(Tol1b) + " accessoires";
              Orbico1 = 0;
              // Clears the 100 slots of the colour-name table before it is refilled.
              i = 1;
              do
              {
                  Orbico[i, 1] = "";
                  Orbico[i, 2] = "";
                  checked { ++i; }
              } while (i <= 100);
              // Collects each distinct non-zero colour from Tol column 6, in order of first
              // appearance, and stores it as text in Orbico. For colours 5, 0, 5, 12 the result is
              // Orbico1 = 2 with "5" then "12".
              for (i = 1; i <= TOL1; i++)
              {
                  if (Tol[i, 6] == 0d) 
                    continue;
                    
                  coul = (int)Math.Round(Tol[i, 6]);
                    
                  bool trouve = false;
                  for (j = 1; j <= Orbico1; j++)
                  {
                      if (Conversions.ToDouble(Orbico[j, 1]) == coul)
                            {
                                trouve = true;
                                break;
                            }
                    }
                  if (trouve)
                    continue;
                    
                  Orbico1++;
                  Orbico[Orbico1, 1] = Conversions.ToString(coul);
              }
              // Attaches the stored name from Bicodo to each colour when that name is not empty.
              // The inner loop only matches j == coul, so a colour outside 1–256 keeps an empty
              // name.
              for (i = 1; i <= Orbico1; i++)
              {
                  coul = Conversions.ToInteger(Orbico[i, 1]);
                  
                  for (j = 1; j <= 256; j++)
                  {
                      if (j == coul)
                      {
                          if (Operators.CompareString(Bicodo[j], "", false) != 0)
                          {
                              Orbico[i, 2] = Bicodo[j];
                          }
                      }
                   }
              }
              
              // Shows the first colour ready for naming. An unnamed colour gets the prompt "Donner
              // un nom", and its swatch is drawn from rgbstand. Select(0, 20) highlights the text
              // so typing replaces it.
              if (Orbico1 != 0)
              {
                  Qor = 1;
                  if (Operators.CompareString(Orbico[Qor, 2], "", false) == 0) TextBox5.Text = "Donner un nom";
                  else TextBox5.Text = Orbico[Qor, 2];
                  
                  Label74.Text = "n° " + Orbico[Qor, 1];
                  TextBox5.Focus();
                  TextBox5.Select(0, 20);
                  coul = Conversions.ToInteger(Orbico[Qor, 1]);
                  RR = (int)Math.Round(rgbstand[coul, 1]);
                  VV = (int)Math.Round(rgbstand[coul, 2]);
                  BB = (int)Math.Round(rgbstand[coul, 3]);
                  PictureBox67.BackColor = Color.FromArgb(RR, VV, BB);
              }
              GroupBox68.Enabled = true;
              // Lists the accessory models, 1-based. An entry whose Biac[j,1] is 0 is shown as
              // "pas décrit", and any other as "FAIT" and counted in Fbiac1. The same
              // list-building loop is repeated in Button527_Click and DepuisBibAccess.
              if (Biac1 == 0d)
              {
                  Label338.Text = "Pas d'accessoires saisis";
                  ButtonCB7();
              }
              else
              {
                  Qdo = Conversions.ToString(Biac1) + " modèles - ";
                  Fbiac1 = 0d;
                  IndexCB7 = 0d;
                  ComboBox7.Visible = true;
                  ComboBox7.Items.Clear();
                  j = 1;
                  int k = (int)Math.Round(Biac1);

                  
                  do
                  {
                    {
                        if (Biac[j, 1] == 0d)
                        {
                            ComboBox7.Items.Add(Conversions.ToString(j) + " : " + Biacdo[j] + " - pas décrit");
                        }
                        else
                        {
                            Fbiac1++;
                            ComboBox7.Items.Add(Conversions.ToString(j) + " : " + Biacdo[j] + " -  FAIT");
                        }
                        checked
                        {
                            ++j;
                            continue;
                        }
                    }
              
                  } while (j <= k);
                  if (Fbiac1 == 0d) Qdo += " aucun n'est décrit";
                  else Qdo += Conversions.ToString(Fbiac1) + " sont décrits";
                  
                  Label338.Text = Qdo;
                  // Selects the first model. Qa is set by hand as well, because the change handler
                  // does not run if the index was already 0.
                  ComboBox7.SelectedIndex = (int)Math.Round(IndexCB7);
                  Qa = IndexCB7 + 1d;
                  ButtonCB7();
              }
              LiCreeBibliAccess();

            }
            /// <summary>
            /// Closes the accessory panel. StockeDansBibAccess runs first, so it executes while the
            /// panel is still visible, and GroupBox42 is re-enabled afterwards.
            /// </summary>
            private void Button205_Click(object sender, System.EventArgs e)
            {
              StockeDansBibAccess();
              Panel29.Visible = false;
              GroupBox42.Enabled = true;
            }
            /// <summary>
            /// Converts the combo's 0-based index to the 1-based accessory number Qa used to index
            /// Biac and Biacdo. Assigning SelectedIndex in code also raises this handler when the
            /// index changes.
            /// </summary>
            private void ComboBox7_SelectedIndexChanged(object sender, System.EventArgs e)
            {
              IndexCB7 = ComboBox7.SelectedIndex;
              Qa = IndexCB7 + 1d;
              ButtonCB7();
            }
            /// <summary>
            /// Resets every accessory action button, then enables them by state. With no
            /// accessories, nothing is enabled. An undescribed accessory (Biac[Qa,1] = 0) only
            /// enables Button522, "describe". A described one enables view, modify, redo, copy and
            /// the fabrication-sheet button labelled with Qa.
            /// </summary>
            private void ButtonCB7()
            {
              Button518.Enabled = false;
              Button519.Text = "";
              Button519.Enabled = false;
              Button521.Enabled = false;
              Button522.Enabled = false;
              Button523.Enabled = false;
              Button524.Enabled = false;
              Button525.Enabled = false;
              if (Biac1 == 0d)
              {
              }
              else
              {
                  if (Biac[(int)Math.Round(Qa), 1] == 0d)
                  {
                      Button522.Enabled = true;
                  }
                  else
                  {
                      Button518.Enabled = true;
                      Button519.Text = "Fiche de fabrication N° " + Conversions.ToString(Qa);
                      Button519.Enabled = true;
                      Button521.Enabled = true;
                      Button523.Enabled = true;
                      Button524.Enabled = true;
                      Button525.Enabled = true;
                  }
                  
              }
            }

            /// <summary>
            /// Draws accessory Qa on screen while a message box holds it. Afterwards the saved
            /// drawing type typdessSos is restored and LiEcranOri runs before the normal view is
            /// regenerated.
            /// </summary>
            private void Button521_Click(object sender, System.EventArgs e)
            {
              VisuAccessEcran();
              Interaction.MsgBox("Accessoire N° " + Conversions.ToString(Qa) + "\n( " + Biacdo[(int)Math.Round(Qa)] + " )", MsgBoxStyle.OkOnly, "Accessoire N° " + Conversions.ToString(Qa));
              typdess = typdessSos;
              LiEcranOri();
              regenere();
              Panel29.Visible = true;
              ComboBox7.Focus();
            }
            /// <summary>
            /// Q2do only sets the verb shown in CreeAccess's prompt. Both this handler and
            /// Button523_Click lead into the same creation flow.
            /// </summary>
            private void Button522_Click(object sender, System.EventArgs e)
            {
              Q2do = "DECRIRE";
              CreeAccess();
            }
            private void Button523_Click(object sender, System.EventArgs e)
            {
              Q2do = "REFAIRE";
              CreeAccess();
            }
            /// <summary>
            /// Shows accessory Qa, hands it to ModifForme, then brings the panel back.
            /// </summary>
            private void Button524_Click(object sender, System.EventArgs e)
            {
              VisuAccessEcran();
              ModifForme();
              Panel29.Visible = true;
              ComboBox7.Focus();
            }
            /// <summary>
            /// Appends a copy of accessory Qa, meaning its name and all 50 parameters, to the
            /// personal library at index Biac1B after the increment.
            /// </summary>
            private void Button525_Click(object sender, System.EventArgs e)
            {
              Reponse = Interaction.MsgBox("Copier l'accessoire N° " + Conversions.ToString(Qa) + " dans votre bibliothèque personnelle ?\n( " + Biacdo[(int)Math.Round(Qa)] + " )", MsgBoxStyle.YesNo, "Bibliothèque d'accessoires");
              if (Reponse == MsgBoxResult.Yes)
              {
                  Biac1B++;
                  checked
                  {
                      BiacdoB[(int)Math.Round(Biac1B)] = Biacdo[(int)Math.Round(Qa)];
                      for (j = 1; j <= 50; j++)
                      {
                          BiacB[(int)Math.Round(Biac1B), j] = Biac[(int)Math.Round(Qa), j];
                      }
                  }
                  // Re-prompts until a name is given. InputBox returns an empty string on Cancel
                  // as well, so Cancel does not abort the copy.
                  do
                  {
                      Q1do = BiacdoB[(int)Math.Round(Biac1B)];
                      Q1do = Interaction.InputBox("Validez le nom de cet accessoire OU changez de nom ?", "Accessoire N° " + Conversions.ToString(Qa), Q1do);
                  } while (Operators.CompareString(Q1do, "", false) == 0);
                  BiacdoB[(int)Math.Round(Biac1B)] = Q1do;
                  ComboBox8.Enabled = true;
                  // Rebuilds ComboBox8 and selects the new last entry. With Biac1B = 3, IndexCB8 =
                  // 2.
                  IndexCB8 = Biac1B - 1d;
                  ComboBox8.Items.Clear();
                  for (j = 1; j <= (int)Math.Round(Biac1B); j++)
                  {
                      ComboBox8.Items.Add(Conversions.ToString(j) + " : " + BiacdoB[j]);

                  }
                  ComboBox8.SelectedIndex = (int)Math.Round(IndexCB8);
                  ComboBox8.Focus();
              }
              Panel29.Visible = true;
              ComboBox7.Focus();
            }
            /// <summary>
            /// Adds a new accessory model. An empty name, including a cancelled InputBox, leaves
            /// everything unchanged.
            /// </summary>
            private void Button527_Click(object sender, System.EventArgs e)
            {
              Q1do = "";
              Q1do = Interaction.InputBox("Donnez un nom pour ce nouvel accessoire ?", "Nouvel accessoire", Q1do);
              if (Operators.CompareString(Q1do, "", false) == 0)
              {
              }
              else
              {
                  checked
                  {
                      Biac1 += 1;
                      Biacdo[(int)Math.Round(Biac1)] = Q1do;
                      // All 50 parameters are zeroed, so Biac[n,1] = 0 and the new model is listed
                      // as "pas décrit".
                      for (j = 1; j <= 50; j++)
                      {
                          Biac[(int)Math.Round(Biac1), j] = 0d;
                      }
                      IndexCB7 = Biac1 - 1d;
                      Qdo = Conversions.ToString(Biac1) + " modèles - ";
                      Fbiac1 = 0d;
                      ComboBox7.Items.Clear();
                      j = 1;
                      int k = (int)Math.Round(Biac1);
                      do
                      {
                          if (Biac[j, 1] == 0d)
                          {
                              ComboBox7.Items.Add(Conversions.ToString(j) + " : " + Biacdo[j] + " - pas décrit");
                          }
                          else
                          {
                              Fbiac1++;
                              ComboBox7.Items.Add(Conversions.ToString(j) + " : " + Biacdo[j] + " -  FAIT");
                          }
                          ++j;
                      } while (j <= k);
                      if (Fbiac1 == 0d) Qdo += " aucun n'est décrit";
                      else Qdo += Conversions.ToString(Fbiac1) + " sont décrits";
                      // Selects the new entry. ButtonCB7 is also called directly so the buttons
                      // are updated even if the index did not change.
                      ComboBox7.SelectedIndex = (int)Math.Round(IndexCB7);
                      Label338.Text = Qdo;
                      Panel29.Visible = true;
                      ComboBox7.Focus();
                      ButtonCB7();
                      return;
                  }
              }
            }
            /// <summary>
            /// Asks how to describe accessory Qa: M manual, D tracing (détourage) or B personal
            /// library, in either case. An empty answer returns focus to the list. Any other
            /// unrecognised answer repeats the prompt through continue, and the final break ends
            /// the loop after one handled answer.
            /// </summary>
            private void CreeAccess()
            {
              AideDO = "Aide_calepi_decrireaccess.bmp";
              Aide();
                while (true)
                {
                    Q1do = "";
                    Qdo = Q2do + " accessoire N° " + Conversions.ToString(Qa) + " : \n( " + Biacdo[(int)Math.Round(Qa)] + " )\n\n  - M pour Manuellement\n  - D par Détourage\n  - B à partir Bibliothèque perso";
                    Q1do = Interaction.InputBox(Qdo, "Accessoire N° " + Conversions.ToString(Qa) + " " + Biacdo[(int)Math.Round(Qa)]);
                    if (Operators.CompareString(Q1do, "", false) == 0)
                    {
                        PictureBox68.Visible = false;
                        ComboBox7.Focus();
                    }
                    else
                    {
                        if (Operators.CompareString(Q1do, "M", false) != 0 && Operators.CompareString(Q1do, "m", false) != 0 && Operators.CompareString(Q1do, "D", false) != 0 && Operators.CompareString(Q1do, "d", false) != 0 && Operators.CompareString(Q1do, "B", false) != 0 && Operators.CompareString(Q1do, "b", false) != 0) continue;
                        else
                        {
                            PictureBox68.Visible = false;
                            if (Operators.CompareString(Q1do, "M", false) == 0 || Operators.CompareString(Q1do, "m", false) == 0)
                            {
                                Panel29.Visible = false;
                                FormeManuelle();
                            }
                            else
                            {
                                if (Operators.CompareString(Q1do, "D", false) == 0 || Operators.CompareString(Q1do, "d", false) == 0)
                                {
                                    // Tracing is refused while typdess is "3D", and the panel
                                    // stays visible in that case.
                                    if (Operators.CompareString(typdess, "3D", false) == 0) Interaction.MsgBox("Pas en vue 3D !", MsgBoxStyle.OkOnly, "Accessoire N° " + Conversions.ToString(Qa));
                                    else
                                    {
                                        Panel29.Visible = false;
                                        FormeDetourage();
                                    }
                                }
                                else
                                {
                                    if (Operators.CompareString(Q1do, "B", false) == 0 || Operators.CompareString(Q1do, "b", false) == 0)
                                    {
                                        DepuisBibAccess();
                                    }
                                    else
                                    {
                                    }
                                }
                            }
                        }
                    }
                    break;
                }
            }
            /// <summary>
            /// Overwrites the 50 parameters of accessory Qa with personal entry QaB while keeping
            /// Qa's own name in Biacdo. QaB is not set here, so the prompt names whichever personal
            /// entry it currently designates.
            /// </summary>
            private void DepuisBibAccess()
            {
              if (Biac1B == 0d)
              {
                  Interaction.MsgBox("Bibliothèque personnelle vide !", MsgBoxStyle.OkOnly, "Bibliothèque d'accessoires");
              }
              else
              {
                  Reponse = Interaction.MsgBox("RELIRE l'accessoire personnel N° " + Conversions.ToString(QaB) + " ?\n( " + BiacdoB[(int)Math.Round(QaB)] + " )", MsgBoxStyle.YesNo, "Bibliothèque d'accessoires");
                  if (Reponse == MsgBoxResult.Yes)
                  {
                      for (j = 1; j <= 50; j++)
                      {
                          checked
                          {
                              Biac[(int)Math.Round(Qa), j] = BiacB[(int)Math.Round(QaB), j];
                          }
                      }
                      // Rebuilds the model list so the copied entry now shows as "FAIT" when its
                      // first parameter is non-zero, then reselects Qa.
                      Qdo = Conversions.ToString(Biac1) + " modèles - ";
                      Fbiac1 = 0d;
                      ComboBox7.Items.Clear();
                      j = 1;
                      int k = (int)Math.Round(Biac1);
                      do
                      {
                          if (Biac[j, 1] == 0d)
                          {
                              ComboBox7.Items.Add(Conversions.ToString(j) + " : " + Biacdo[j] + " - pas décrit");
                          }
                          else
                          {
                              Fbiac1++;
                              ComboBox7.Items.Add(Conversions.ToString(j) + " : " + Biacdo[j] + " -  FAIT");
                          }
                          ++j;
                      } while (j <= k);
                      if (Fbiac1 == 0d) Qdo += " aucun n'est décrit";
                      else Qdo += Conversions.ToString(Fbiac1) + " sont décrits";
                      IndexCB7 = Qa - 1d;
                      ComboBox7.SelectedIndex = (int)Math.Round(IndexCB7);
                      ComboBox7.Focus();
                      Label338.Text = Qdo;
                  }
              }
            }
	     }
}
