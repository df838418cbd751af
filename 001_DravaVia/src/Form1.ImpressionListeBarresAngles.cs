/*
 * Reads four angles from row q of TriPex, takes each one's complement to 90 degrees, and turns it
 * into an offset and a percentage slope stored in form fields.
 */
using System;
using System.Windows.Forms;


namespace DravaVia
{
	public partial class Form1 : Form
	{
		/// <summary>
		/// Slope percentages set by SR1_Document4. Each is zero when its angle rounds to 90.
		/// </summary>
		double GIpenDeb;
		double PIpenDeb;
		double GIpenFin;
		double PIpenFin;
		
		void SR1_Document4()
		{
			// q is rounded to a row index. The checked cast throws OverflowException outside the
			// int range.
			GIdeb = TriPex[checked((int)Math.Round(q)), 51];
			PIdeb = TriPex[checked((int)Math.Round(q)), 52];
			GIfin = TriPex[checked((int)Math.Round(q)), 53];
			PIfin = TriPex[checked((int)Math.Round(q)), 54];
			GIdeb2 = 90 - GIdeb;
			PIdeb2 = 90 - PIdeb;
			GIfin2 = 90 - GIfin;
			PIfin2 = 90 - PIfin;

			// An angle that rounds to 90 gets no offset. Otherwise 80 gives tan 10° ≈ 0.1763, so
			// 17.6 percent whatever Htpex is.
			if (Math.Round(GIdeb, 0) == 90)
			{
				BGIdeb = 0;
				GIpenDeb = 0;
			}
			else
			{
				BGIdeb = Htpex * Math.Tan((GIdeb2) * Math.PI / 180);
				GIpenDeb = Math.Round((BGIdeb) / Htpex * 100, 1);
			}

			if (Math.Round(PIdeb, 0) == 90)
			{
				BPIdeb = 0;
				PIpenDeb = 0;
			}
			else
			{
				BPIdeb = Lgpex * Math.Tan((PIdeb2) * Math.PI / 180);
				PIpenDeb = Math.Round((BPIdeb) / Lgpex * 100, 1);
			}

			if (Math.Round(GIfin, 0) == 90)
			{
				BGIfin = 0;
				GIpenFin = 0;
			}
			else
			{
				BGIfin = Htpex * Math.Tan((GIfin2) * Math.PI / 180);
				GIpenFin = Math.Round((BGIfin) / Htpex * 100, 1);
			}

			if (Math.Round(PIfin, 0) == 90)
			{
				BPIfin = 0;
				PIpenFin = 0;
			}
			else
			{
				BPIfin = Lgpex * Math.Tan((PIfin2) * Math.PI / 180);
				PIpenFin = Math.Round((BPIfin) / Lgpex * 100, 1);
			}

			// This runs after the percentages, so they are computed from unrounded offsets.
			GIdeb2 = Math.Round(GIdeb2, 1);
			PIdeb2 = Math.Round(PIdeb2, 1);
			GIfin2 = Math.Round(GIfin2, 1);
			PIfin2 = Math.Round(PIfin2, 1);
			BGIdeb = Math.Round(BGIdeb, 1);
			BPIdeb = Math.Round(BPIdeb, 1);
			BGIfin = Math.Round(BGIfin, 1);
			BPIfin = Math.Round(BPIfin, 1);
		}
	}
}
