/*
 * Fills the today marker rectangle with a solid brush in its color. When there is no marker data,
 * nothing is drawn.
 */
using System.Drawing;

namespace SelvoTro.BiorhythmControls.Core.Painting.Painters
{
    internal class TodayRectanglePartialPainter : PartialPainterBase
    {
        protected override void PaintInternal()
        {
            bool containsData = DataToPaint.TodayMarker != null;
            if (!containsData)
                return;

            using (var b = new SolidBrush(DataToPaint.TodayMarker.Color))
                Graphics.FillRectangle(b, DataToPaint.TodayMarker.Rectangle);
        }
    }
}
