/*
 * Draws each biorhythm curve as a smooth spline through its points. Each pen is built from that
 * curve's color, width and line style.
 */
using System.Drawing;
using System.Drawing.Drawing2D;

namespace SelvoTro.BiorhythmControls.Core.Painting.Painters
{
    internal class BiorhythmCurvesPartialPainter : PartialPainterBase
    {
        protected override void PaintInternal()
        {
            // A null curve collection means there is nothing to draw. An empty collection just
            // leaves the loop with no iterations.
            bool containsData = DataToPaint.BiorhythmCurves != null;
            if (!containsData)
                return;

            foreach (var biorhythmData in DataToPaint.BiorhythmCurves)
            {
                // Creates a new pen per curve and disposes it right after drawing, since each
                // curve has its own color, width and style.
                using (var pen = new Pen(biorhythmData.Color, biorhythmData.LineWidth))
                {
                    SetLineStyle(pen, biorhythmData.LineStyle);
                    Graphics.DrawCurve(pen, biorhythmData.Points);
                }
            }
        }

        private static void SetLineStyle(Pen p, ChartLineStyle lineStyle)
        {
            switch (lineStyle)
            {
                case ChartLineStyle.Dash:
                    // Dash pattern entries are on and off lengths in multiples of the pen width.
                    // For example, at width 2 a Dash line is 20 on and 12 off.
                    p.DashPattern = new float[2] { 10, 6 };
                    break;

                case ChartLineStyle.DashDot:
                    p.DashPattern = new float[4] { 10, 4, 1, 4 };
                    break;

                case ChartLineStyle.DashDotDot:
                    p.DashPattern = new float[6] { 10, 4, 1, 4, 1, 4 };
                    break;

                case ChartLineStyle.Dot:
                    p.DashPattern = new float[2] { 1, 3 };
                    break;

                case ChartLineStyle.Solid:
                    p.DashStyle = DashStyle.Solid;
                    break;

                default:
                    p.DashStyle = DashStyle.Solid;
                    break;
            }
        }
    }
}
