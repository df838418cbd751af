namespace DravaVia
{
    /// <summary>
    /// RichTextBox1 to RichTextBox5: the release notes, the project status, ISICAL's combinations, load cases
    /// and report lines. Their lines end with "\r"; under Mono a carriage return alone is no line break, so it is given as one here.
    /// </summary>
    internal class EditeurTexte : System.Windows.Forms.RichTextBox
    {
        public override string Text
        {
            get { return base.Text; }
            set { base.Text = value.Replace("\r", "\n"); }
        }
    }
}
