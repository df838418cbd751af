/*
 * Asks the user for values through the MyMsgBox dialog, passing the question and answer through
 * Module1 fields that are set before ShowDialog and read after it closes; each method repeats
 * until the answer fits or the dialog returns result 9.
 */
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace DravaVia
{
	public partial class Form1 : System.Windows.Forms.Form
	{
        string RepPot;
        
        void MyStyleInputNumerique()
		{
        do {
        Module1.MsStyle = Conversions.ToString(1);
        Module1.MsQuest = "LARGEUR extérieur poteaux ?";
        Module1.MsInput = Macro[1];
        DravaVia.My.MyProject.Forms.MyMsgBox.ShowDialog();
        // Result 9 leaves Macro[1] unchanged, so it may stay below 1000.
        if (Module1.MsBtResu == 9) {
            break;
        }
        else {
            Macro[1] = Module1.MsInput;
        }
    } while (Macro[1] < 1000d);
}

void MyStyleInputString()
{
    do {
        Module1.MsStyle = Conversions.ToString(22);
        Module1.MsQuest = "LETTRES REPERAGE des POTEAUX ?\n(3 lettres maxi)";
        Module1.MsInputSt = RepPot;
        DravaVia.My.MyProject.Forms.MyMsgBox.ShowDialog();
        // Result 9 keeps the earlier RepPot, even if it is longer than three characters.
        if (Module1.MsBtResu == 9) {
            break;
        }

        else {
            RepPot = Module1.MsInputSt;
        }
    }
    while (Strings.Len(RepPot) > 3);
}
	}
}
