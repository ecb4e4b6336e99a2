/*
 * Rectangle outlined inside its bounds with a pen of this color and width.
 */
using System.Drawing;

namespace SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData
{
    public class XDayRectanglePaintData
    {
        public RectangleF Rectangle;

        public Color LineColor;

        public float LineWidth;
    }
}
