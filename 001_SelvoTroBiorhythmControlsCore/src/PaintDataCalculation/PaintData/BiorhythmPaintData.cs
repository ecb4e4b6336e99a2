/*
 * One curve, drawn through its points as a smooth spline with this color, width and dash style.
 */
using System.Drawing;

namespace SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData
{
    public class BiorhythmPaintData
    {
        public PointF[] Points;

        public Color Color;

        public int LineWidth;

        public ChartLineStyle LineStyle;
    }
}
