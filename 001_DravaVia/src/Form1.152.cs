using System.Windows.Forms;

namespace DravaVia
{
	public partial class Form1
	{
		/// <summary>
		/// Press on the drawing. Every press records its point for MouseUp and MouseMove: the right
		/// button pans (deplace on release) and the middle button zooms (not while a frame is set).
		/// </summary>
		private void picturebox1_MouseDown(object sender, MouseEventArgs e)
		{
			Module1.mouseX1 = e.X;
			Module1.mouseY1 = e.Y;
			if (e.Button == MouseButtons.Middle && Cadre != 1.0)
			{
				ZoomMid = "OK";
				Module1.MouseMo = 0;
			}
		}
	}
}
