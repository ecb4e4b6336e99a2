/*
 * Rectangle filled solid with this color before any other chart element is painted.
 */
using System.Drawing;

namespace SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData
{
    public class TodayRectanglePaintData
    {
        public RectangleF Rectangle;

        public Color Color;
    }
}
