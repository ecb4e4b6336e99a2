/*
 * While the grid is shown, adds one vertical separator between each pair of neighbouring days plus
 * one horizontal zero line, all in GridColor. While the grid is hidden, GridLines is left
 * untouched.
 */
using System.Collections.Generic;
using System.Drawing;
using SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData;

namespace SelvoTro.BiorhythmControls.Core.PaintDataCalculation.Calculators
{
    internal class GridLinesPartialCalculator : PartialCalculatorBase
    {
        protected override void CalculateInternal()
        {
            if (!RawPaintData.IsGridVisible)
                return;

            RectangleF clientRectangle = PaintLandmarks.ClientRectangle;
            var lines = new List<Line>();

            // One vertical line between each two days.
            for (int dayIndex = 1; dayIndex < RawPaintData.TotalDays; dayIndex++)
            {
                // Starting at index 1 skips the left edge, so 7 days give 6 separators. With one
                // day or none, only the zero line is produced.
                float x = GetDayColumn(dayIndex).Left;
                lines.Add(new Line(new PointF(x, clientRectangle.Top), new PointF(x, clientRectangle.Bottom)));
            }

            // The zero line.
            lines.Add(new Line(new PointF(clientRectangle.Left, Middle), new PointF(clientRectangle.Right, Middle)));

            AllPaintData.GridLines = new GridLinesPaintData
                                         {
                                             Lines = lines,
                                             Color = RawPaintData.GridColor
                                         };
        }
    }
}
