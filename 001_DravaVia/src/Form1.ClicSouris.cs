using System;
using System.Windows.Forms;

namespace DravaVia
{
	public partial class Form1
	{
		/// <summary>
		/// Press on the drawing. Every press records its point for MouseUp and MouseMove: the right
		/// button pans (deplace on release) and the middle button zooms (not while a frame is set).
		/// A left press is the click of the mode in progress: a measure (TypMesure) first, then the
		/// modes of TypSaisie and TypModif, each group taking the clicks of its own modes.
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
			if (e.Button != MouseButtons.Left)
				return;
			// mesures runs its own multi-click counters on the picked point (x, y, z).
			if (TypMesure != 0)
			{
				if (PickPoint(e) != 0)
					mesures();
				else
				{
					// A click on empty space ends the measure, as it ends the other series of clicks.
					TypMesure = 0;
					Qec1 = 0;
					StatusBarPanel1.Text = "";
					regenere();
				}
				return;
			}
			// Each group returns true when the mode is one of its own; the groups of the drafting
			// constructions, members and ISICAL join this chain the same way. ISICAL comes before
			// the drafting, whose mode left on in TypSaisie would take the clicks of ISICAL's modes.
			if (ClicVues(e) || ClicCotes(e) || ClicBlocs(e) || ClicIsical(e) || ClicEpures(e) || ClicConstructions(e) || ClicBarres(e))
				return;
		}

		/// <summary>
		/// Point of axy nearest to the click within the pick window (rech2, half of rech, or half of
		/// an enlarged rech): returns its row (0 when none), with its model coordinates in x, y, z
		/// and the Flash cross on it.
		/// </summary>
		private int PickPoint(MouseEventArgs e)
		{
			int k, n = 0;
			double d, dmin = Math.Max(rech2, rech / 2.0);
			for (k = 1; k <= axy1; k++)
			{
				d = Math.Max(Math.Abs(axy[k, 1] - e.X), Math.Abs(axy[k, 2] - e.Y));
				if (d <= dmin)
				{
					dmin = d;
					n = k;
				}
			}
			if (n == 0)
				return 0;
			i = n;
			Flash();
			x = axy[n, 3];
			y = axy[n, 4];
			z = axy[n, 5];
			return n;
		}

		/// <summary>
		/// Kind of marker k of axym: its code 991 to 999 (the columns 4 and 5 of a coded marker are
		/// 0), or 0 for a line of the épure, whose columns 3 to 5 hold the midpoint.
		/// </summary>
		private double GenreMarque(int k)
		{
			if (axym[k, 4] == 0.0 && axym[k, 5] == 0.0 && axym[k, 3] >= 991.0 && axym[k, 3] <= 999.0 && axym[k, 3] == Math.Round(axym[k, 3]))
				return axym[k, 3];
			return 0.0;
		}

		/// <summary>
		/// Marker of axym nearest to the click within the pick window, among the kinds asked (0 =
		/// line, 991 ISICAL bar, 992 ISICAL node, 993 plan contour point, 994 sheet, 995 opening,
		/// 996 bar, 997 3D object, 998 dimension, 999 polygon), the kind filter that selectionligne
		/// applies when it draws the squares: returns its row (0 when none), with the FlashBis cross
		/// on it. Column 6 of the row holds the element (epu row, bar, node, object, Co3s slot ...).
		/// </summary>
		private int PickMarker(MouseEventArgs e, params double[] genres)
		{
			int k, n = 0;
			double d, dmin = Math.Max(rech2, rech / 2.0);
			for (k = 1; k <= axy1m; k++)
			{
				if (Array.IndexOf(genres, GenreMarque(k)) < 0)
					continue;
				d = Math.Max(Math.Abs(axym[k, 1] - e.X), Math.Abs(axym[k, 2] - e.Y));
				if (d <= dmin)
				{
					dmin = d;
					n = k;
				}
			}
			if (n == 0)
				return 0;
			i = n;
			FlashBis();
			return n;
		}

		/// <summary>
		/// First point of a two-point entry: the rubber line of MouseMove starts from the picked
		/// point k of axy.
		/// </summary>
		private void Elastique(int k)
		{
			Module1.mouseX1 = (int)Math.Round(axy[k, 1]);
			Module1.mouseY1 = (int)Math.Round(axy[k, 2]);
			FilElastique = 1;
			Module1.MouseMo = 0;
		}

		/// <summary>
		/// End of a click mode: no mode, no "?" (Qec1 = 0), no prompt, and the drawing redrawn
		/// without its pick squares.
		/// </summary>
		private void FinMode()
		{
			TypSaisie = "";
			TypModif = "";
			Qec1 = 0;
			StatusBarPanel1.Text = "";
			regenere();
		}
	}
}
