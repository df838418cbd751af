namespace DravaVia
{
    /// <summary>
    /// MyMsgBox's value box and the number boxes of Form1, Charges and ChargesEC. Under Mono, a rewrite of
    /// the box's own text that leaves it unchanged (at creation, DecimalPlaces at each layout) keeps ChangingText set,
    /// so the next key was taken as the box's own change and a click read the old Value. .NET clears it, as here.
    /// </summary>
    internal class EditeurNombre : System.Windows.Forms.NumericUpDown
    {
        protected override void UpdateEditText()
        {
            base.UpdateEditText();
            ChangingText = false;
        }
    }
}
