/*
 * Border outline data. A line width below 1 means no border is drawn.
 */
using System.Drawing;

namespace SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData
{
    public class BorderPaintData
    {
        public RectangleF Rectangle;

        public int LineWidth;

        public Color LineColor;
    }
}
