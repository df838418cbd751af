/*
 * Fills one row of the Pex table, the row indexed by Qpex, with the description of a bar taken
 * from the form controls. rempliDebutPex writes the profile code, shape code, height and width
 * from either the profile table or fixed values, then other numeric inputs and up to three
 * reference characters. It calls CouleurBarre first, which sets the shared fields GammeCoul,
 * Teinte8, Teinte9 and Teinte11, and then copies them into columns 8 to 11. CodeForme is both read
 * and written here, so its value carries from one call to the next.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
    public partial class Form1 : System.Windows.Forms.Form
    {

        private void rempliDebutPex()
        {
            //  panneaux standards -----------------------
            if (Matiere == 0)
                // Panneau bois
            {
                // The profile code picks the TableauDeStruct entry used below for the name, height
                // and width.
                CodeProfil = System.Convert.ToInt32(NumericUpDown2.Value);
                Pex[Qpex, 2] = (float)(CodeProfil);
                if ((Bt533 == 0))
                    // --------------  epure profil  
                {
                    // The shape code comes from the first one or two letters of the profile name.
                    // Matching is case-sensitive, and reading the second letter means the name
                    // needs at least two characters. If no prefix matches, column 3 keeps its
                    // earlier value.
                    NomProfil = Module1.TableauDeStruct[CodeProfil].nom;
                    {
                        Qdo = Conversions.ToString(NomProfil[0]);
                        Q1do = Conversions.ToString(NomProfil[0]) + Conversions.ToString(NomProfil[1]);
                        if (Operators.CompareString(Qdo, "T", false) == 0)
                        {
                            if (Operators.CompareString(Q1do, "TR", false) == 0)
                                Pex[Qpex, 3] = 9;
                            if (Operators.CompareString(Q1do, "TC", false) == 0 | Operators.CompareString(Q1do, "TG", false) == 0)
                                Pex[Qpex, 3] = 1;
                            if (Operators.CompareString(Q1do, "TP", false) == 0)
                                Pex[Qpex, 3] = 1;
                        }
                        if (Operators.CompareString(Qdo, "I", false) == 0 | Operators.CompareString(Qdo, "H", false) == 0)
                            Pex[Qpex, 3] = 2;
                        if (Operators.CompareString(Qdo, "U", false) == 0)
                        {
                            // For U, L and Z profiles, RadioButton52 picks between two codes per
                            // letter, for example U gives 3 when checked and 4 otherwise.
                            if (RadioButton52.Checked)
                                Pex[Qpex, 3] = 3;
                            else
                            {
                                Pex[Qpex, 3] = 4;
                            }
                        }
                        if (Operators.CompareString(Qdo, "L", false) == 0)
                        {
                            if (RadioButton52.Checked)
                                Pex[Qpex, 3] = 5;
                            else
                            {
                                Pex[Qpex, 3] = 6;
                            }
                        }
                        if (Operators.CompareString(Qdo, "Z", false) == 0)
                        {
                            if (RadioButton52.Checked)
                                Pex[Qpex, 3] = 7;
                            else
                            {
                                Pex[Qpex, 3] = 8;
                            }
                        }
                    }
                }
                else
                {
                    // When Bt533 is nonzero, the shape code from the previous call, or CodeForme
                    // as last set elsewhere, is reused instead of being derived from the name.
                    Pex[Qpex, 3] = System.Convert.ToDouble(CodeForme);
                }
                Pex[Qpex, 4] = System.Convert.ToDouble((DravaVia.Module1.TableauDeStruct[CodeProfil].hauteur));
                Pex[Qpex, 5] = System.Convert.ToDouble((DravaVia.Module1.TableauDeStruct[CodeProfil].largeur));
            }
            else
            {
                // When Matiere is not 0, the row gets profile code 1000 and shape 1, and its sizes
                // come straight from the numeric controls. Column 6 is written only in this
                // branch.
                Pex[Qpex, 2] = 1000;
                Pex[Qpex, 3] = 1;
                Pex[Qpex, 4] = System.Convert.ToDouble(NumericUpDown48.Value);
                Pex[Qpex, 5] = System.Convert.ToDouble(NumericUpDown47.Value);
                Pex[Qpex, 6] = System.Convert.ToDouble(NumericUpDown32.Value);
            }

            Pex[Qpex, 7] = System.Convert.ToDouble(NumericUpDown33.Value);

            // Must run before columns 8 to 11 are copied, since those values are the fields it
            // sets.
            CouleurBarre();

            Pex[Qpex, 8] = Teinte8;
            Pex[Qpex, 9] = Teinte9;
            Pex[Qpex, 10] = GammeCoul;
            Pex[Qpex, 11] = Teinte11;
            Pex[Qpex, 12] = System.Convert.ToDouble(NumericUpDown62.Value);
            Pex[Qpex, 13] = System.Convert.ToDouble(NumericUpDown63.Value);

            Repdo = TextBox15.Text;
            // Only the reset statement is inside this loop. It clears all three slots, so a
            // shorter reference leaves zeros, for example "A1" stores 65, 49, 0.
            for (j = 1; j <= 3; j++)
                RepNum[j] = 0;
            {
                for (j = 1; j <= Strings.Len(Repdo); j++)
                    RepNum[j] = Strings.Asc(Repdo[j - 1]);
            }
            // Only the first three characters of the reference are kept in the row.
            Pex[Qpex, 98] = RepNum[1];
            Pex[Qpex, 99] = RepNum[2];
            Pex[Qpex, 100] = RepNum[3];
            // Saves this row's shape code for the next call when Bt533 is nonzero.
            CodeForme = (int)(Math.Round(Pex[Qpex, 3]));
        }

        private void CouleurBarre()
        {
            // Each radio button sets a palette number and three colour codes. If none is checked,
            // the previous values stay, and if several are checked, the last one tested wins.
            if (RadioButton31.Checked)
            {
                GammeCoul = 1;
                Teinte8 = 32;
                Teinte9 = 34;
                Teinte11 = 30;
            }
            if (RadioButton32.Checked)
            {
                GammeCoul = 2;
                Teinte8 = 72;
                Teinte9 = 74;
                Teinte11 = 71;
            }
            if (RadioButton33.Checked)
            {
                GammeCoul = 3;
                Teinte8 = 133;
                Teinte9 = 134;
                Teinte11 = 131;
            }
            if (RadioButton34.Checked)
            {
                GammeCoul = 4;
                Teinte8 = 9;
                Teinte9 = 252;
                Teinte11 = 254;
            }
            if (RadioButton35.Checked)
            {
                GammeCoul = 5;
                Teinte8 = 40;
                Teinte9 = 42;
                Teinte11 = 41;
            }
            if (RadioButton36.Checked)
            {
                GammeCoul = 6;
                Teinte8 = 20;
                Teinte9 = 12;
                Teinte11 = 11;
            }
            if (RadioButton141.Checked)
            {
                GammeCoul = 7;
                Teinte8 = 222;
                Teinte9 = 214;
                Teinte11 = 6;
            }
        }
    }
}
