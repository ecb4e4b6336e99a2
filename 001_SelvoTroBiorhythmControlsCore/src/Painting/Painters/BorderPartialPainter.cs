/*
 * Outlines the border rectangle inside its bounds. A missing border or a line width under 1 skips
 * drawing, so a width of 0 hides the border.
 */
using System.Drawing;

namespace SelvoTro.BiorhythmControls.Core.Painting.Painters
{
    internal class BorderPartialPainter : PartialPainterBase
    {
        protected override void PaintInternal()
        {
            bool isEmpty = DataToPaint.Border == null || DataToPaint.Border.LineWidth < 1;
            if (isEmpty)
                return;

            using (var p = new Pen(DataToPaint.Border.LineColor, DataToPaint.Border.LineWidth))
                DrawingTools.DrawInnerBorderRectangle(Graphics, p, DataToPaint.Border.Rectangle);
        }
    }
}
