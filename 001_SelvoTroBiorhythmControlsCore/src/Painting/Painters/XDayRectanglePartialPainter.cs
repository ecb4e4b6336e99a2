/*
 * Outlines the X-day marker rectangle inside its bounds, using a pen of the marker's color and
 * width. When the marker data is null, nothing is drawn.
 */
using System.Drawing;

namespace SelvoTro.BiorhythmControls.Core.Painting.Painters
{
    internal class XDayRectanglePartialPainter : PartialPainterBase
    {
        protected override void PaintInternal()
        {
            bool containsData = DataToPaint.XDayMarker != null;
            if (!containsData)
                return;

            using (var p = new Pen(DataToPaint.XDayMarker.LineColor, DataToPaint.XDayMarker.LineWidth))
                DrawingTools.DrawInnerBorderRectangle(Graphics, p, DataToPaint.XDayMarker.Rectangle);
        }
    }
}
