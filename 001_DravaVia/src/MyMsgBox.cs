using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Windows.Forms;

namespace DravaVia
{
    public partial class MyMsgBox : Form
    {
        // Variables
        private MsgBoxResult Reponse;
        private bool KeepText;
        //-----------------------------------------------------
        // en activation de la boite message
        private void MyMsgBox_activate(object sender, System.EventArgs e)
        {
            // Texte
            Label1.Text = Module1.MsQuest;
            // Par défaut, elles sont toutes masquées
            Button1.Visible = false;
            // All nine buttons and both input controls are hidden first, because the Activated
            // event fires again each time the dialog regains focus and the mode may have changed
            // since the last showing.
            Button2.Visible = false;
            Button3.Visible = false;
            Button4.Visible = false;
            Button5.Visible = false;
            Button6.Visible = false;
            Button7.Visible = false;
            Button8.Visible = false;
            Button9.Visible = false;
            NumericUpDown1.Visible = false;
            TextBox1.Visible = false;
            // 7 boutons de choix
            if (Conversions.ToDouble(Module1.MsStyle) == 0d)
            {
                NumericUpDown1.Visible = false;
                // 
                Button1.Text = Module1.MsBtLab[1];
                Button1.Visible = true;
                // 
                if (Module1.MsNBt > 1)
                {
                    // Buttons appear in order: a count of N shows Button1 through ButtonN, so a
                    // count of 3 shows buttons 1 to 3. Labels are read from index 1 up, which
                    // means MsBtLab needs at least MsNBt + 1 entries.
                    Button2.Text = Module1.MsBtLab[2];
                    Button2.Visible = true;
                    if (Module1.MsNBt > 2)
                    {
                        Button3.Text = Module1.MsBtLab[3];
                        Button3.Visible = true;
                        if (Module1.MsNBt > 3)
                        {
                            Button4.Text = Module1.MsBtLab[4];
                            Button4.Visible = true;
                            if (Module1.MsNBt > 4)
                            {
                                Button5.Text = Module1.MsBtLab[5];
                                Button5.Visible = true;
                                if (Module1.MsNBt > 5)
                                {
                                    Button6.Text = Module1.MsBtLab[6];
                                    Button6.Visible = true;
                                    if (Module1.MsNBt > 6)
                                    {
                                        Button7.Text = Module1.MsBtLab[7];
                                        Button7.Visible = true;
                                    }
                                }
                            }
                        }
                    }
                }
                // Le focus est mis sur un bouton
                Button1.Focus();
                // Button1 gets the focus first so that any MsBtFocus value other than 2 to 7 falls
                // back to the first choice.
                if (Module1.MsBtFocus == 2)
                    Button2.Focus();
                if (Module1.MsBtFocus == 3)
                    Button3.Focus();
                if (Module1.MsBtFocus == 4)
                    Button4.Focus();
                if (Module1.MsBtFocus == 5)
                    Button5.Focus();
                if (Module1.MsBtFocus == 6)
                    Button6.Focus();
                if (Module1.MsBtFocus == 7)
                    Button7.Focus();
            }

            // Saisie d'une valeur numérique
            if (Conversions.ToDouble(Module1.MsStyle) == 1d | Conversions.ToDouble(Module1.MsStyle) == 11d)
            {
                // Style 1 shows both confirm and cancel, while style 11 shows confirm only, so the
                // user cannot abandon the entry.
                Button8.Visible = true;
                if (Conversions.ToDouble(Module1.MsStyle) == 1d)
                    Button9.Visible = true;
                NumericUpDown1.DecimalPlaces = Module1.MsDeci;
                NumericUpDown1.Visible = true;
                // Setting Value throws if MsInput lies outside the control's Minimum to Maximum
                // range, which is -100000 to 200000 unless the resources change it.
                if (!KeepText)
                    NumericUpDown1.Value = (decimal)Module1.MsInput;
                NumericUpDown1.Focus();
                // Selecting from the start lets typing replace the proposed value. A length of 10
                // covers values up to ten characters, such as "-100000.00".
                NumericUpDown1.Select(0, 10);
            }

            // Saisie d'une chaîne de caractères
            if (Conversions.ToDouble(Module1.MsStyle) == 2d | Conversions.ToDouble(Module1.MsStyle) == 22d)
            {
                Button8.Visible = true;
                // Style 2 shows both confirm and cancel, while style 22 shows confirm only.
                if (Conversions.ToDouble(Module1.MsStyle) == 2d)
                    Button9.Visible = true;
                TextBox1.Visible = true;
                if (!KeepText)
                    TextBox1.Text = Module1.MsInputSt;
                TextBox1.Focus();
                TextBox1.Select(0, 10);
            }

            // Avertissement sans question
            if (Conversions.ToDouble(Module1.MsStyle) == 3d)
            {
                Button8.Visible = true;
                // Button8 keeps this caption after a warning, because no other style restores it.
                Button8.Text   = "O K";
                Button8.Focus();
            }
        }
        // ------------------------------------
        // On a cliqué sur le bouton du choix 1
        private void Button1_Click(object sender, System.EventArgs e)
        {
            Module1.MsBtResu = 1;
            Close();
        }
        // On a cliqué sur le bouton du choix 2
        private void Button2_Click(object sender, System.EventArgs e)
        {
            Module1.MsBtResu = 2;
            Close();
        }
        // On a cliqué sur le bouton du choix 3
        private void Button3_Click(object sender, System.EventArgs e)
        {
            Module1.MsBtResu = 3;
            Close();
        }
        // On a cliqué sur le bouton du choix 4
        private void Button4_Click(object sender, System.EventArgs e)
        {
            Module1.MsBtResu = 4;
            Close();
        }
        // On a cliqué sur le bouton du choix 5
        private void Button5_Click(object sender, System.EventArgs e)
        {
            Module1.MsBtResu = 5;
            Close();
        }
        // On a cliqué sur le bouton du choix 6
        private void Button6_Click(object sender, System.EventArgs e)
        {
            Module1.MsBtResu = 6;
            Close();
        }
        // On a cliqué sur le bouton du choix 7
        private void Button7_Click(object sender, System.EventArgs e)
        {
            Module1.MsBtResu = 7;
            Close();
        }
        // On a cliqué sur le bouton de confirmation (saisie numérique/texte ou Avertissement)
        private void Button8_Click(object sender, System.EventArgs e)
        {
            // The result code 8 is shared by every confirmation path, whether the button, the
            // Enter key in the numeric box or the Enter key in the text box.
            Module1.MsBtResu = 8;
            // Saisie numérique
            if (Conversions.ToDouble(Module1.MsStyle) == 1d | Conversions.ToDouble(Module1.MsStyle) == 11d)
                Module1.MsInput = Convert.ToDouble(NumericUpDown1.Value);
            // Saisie chaîne de caractères
            if (Conversions.ToDouble(Module1.MsStyle) == 2d | Conversions.ToDouble(Module1.MsStyle) == 22d)
                Module1.MsInputSt = TextBox1.Text;
            Close();
        }
        // On a cliqué sur le bouton [Abandon]
        private void Button9_Click(object sender, System.EventArgs e)
        {
            // Closing happens only after the user confirms. Answering No leaves the dialog open
            // with MsBtResu unchanged; KeepText keeps the entry as typed when the box reactivates
            // this dialog on closing.
            KeepText = true;
            Reponse = Interaction.MsgBox("Confirmez l'abandon de la procédure : ", MsgBoxStyle.YesNo, " ");
            KeepText = false;
            if (Reponse == MsgBoxResult.No)
            {
            }
            else
            {
                Module1.MsBtResu = 9;
                Close();
            }
        }

        // Dans le groupe numerique, on a appuyé sur [entrée]
        private void NumericUpDown1_KeyPress(object sender, KeyPressEventArgs e)
        {
            int KeyAscii = (int)Strings.Asc(e.KeyChar);
            // Character 13 is Enter, and pressing it confirms exactly like Button8. This works
            // even in style 11, which has no cancel button.
            if (KeyAscii == 13)
            {
                Module1.MsBtResu = 8;
                // The value is read from Value at this point, so text still being typed may not be
                // reflected in it yet.
                Module1.MsInput = Convert.ToDouble(NumericUpDown1.Value);
                Close();
            }
 
        }

        // On a appuyé sur [entrée]
        private void textbox1_KeyPress(object sender, KeyPressEventArgs e)
        {
            int KeyAscii = (int)Strings.Asc(e.KeyChar);
            if (KeyAscii == 13)
            {
                Module1.MsBtResu = 8;
                // Enter confirms the text exactly like Button8 and stores the current contents,
                // which may be empty.
                Module1.MsInputSt = TextBox1.Text;
                Close();
            }
        }
    }
}
