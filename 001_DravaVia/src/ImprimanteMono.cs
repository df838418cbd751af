using System;
using System.Drawing;
using System.Drawing.Printing;

namespace DravaVia
{
    /// <summary>
    /// Under Mono, libgdiplus writes the text of a printer page in points (1/72 inch) but draws lines,
    /// shapes and pictures in the page's 1/100 inch, so every text lands 1.39 times too far right and
    /// down (off the page on the right). The page drawn in points scaled by 0.72 puts both where the
    /// print code means them. Print preview draws into pictures and needs none of this.
    /// </summary>
    internal class ImprimanteMono : StandardPrintController
    {
        // The controller that started the print now ending, when EndPrint has just put this one in its place.
        private PrintController debut;

        /// <summary>
        /// Under Mono, each document prints through an ImprimanteMono. Mono's print preview leaves its own
        /// controller in the document, after which a print or a second preview gives no page, so the
        /// document gets a new ImprimanteMono at the end of every print or preview.
        /// </summary>
        public static void Pour(params PrintDocument[] documents)
        {
            if (Type.GetType("Mono.Runtime") == null)
                return;
            foreach (PrintDocument document in documents)
            {
                if (document == null)
                    continue;
                document.PrintController = new ImprimanteMono();
                document.EndPrint += (sender, e) => document.PrintController = new ImprimanteMono { debut = document.PrintController };
                // Mono's preview makes each page picture PaperSize wide and high, landscape or not: a landscape
                // page is previewed on its paper turned.
                document.QueryPageSettings += (sender, e) =>
                {
                    if (document.PrintController.IsPreview && e.PageSettings.Landscape)
                        e.PageSettings.PaperSize = new PaperSize(e.PageSettings.PaperSize.PaperName, e.PageSettings.PaperSize.Height, e.PageSettings.PaperSize.Width);
                };
            }
        }

        public override Graphics OnStartPage(PrintDocument document, PrintPageEventArgs e)
        {
            Graphics g = base.OnStartPage(document, e);
            g.PageUnit = GraphicsUnit.Point;
            g.ResetTransform();
            g.ScaleTransform(0.72f, 0.72f);
            return g;
        }

        public override void OnEndPrint(PrintDocument document, PrintEventArgs e)
        {
            if (debut == null)
                base.OnEndPrint(document, e);
            else
            {
                debut.OnEndPrint(document, e);
                debut = null;
            }
        }
    }
}
