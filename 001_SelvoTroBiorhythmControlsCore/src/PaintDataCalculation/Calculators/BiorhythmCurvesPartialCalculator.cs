/*
 * Turns each visible shape into a polyline with one point per shown day, stored in
 * AllPaintData.BiorhythmCurves. That property is replaced even when the list is empty. Null shapes
 * and hidden shapes are skipped, so the list can be shorter than BiorhythmShapes.
 */
using System.Collections.Generic;
using System.Drawing;
using SelvoTro.BiorhythmControls.Core.BiorhythmModel;
using SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData;

namespace SelvoTro.BiorhythmControls.Core.PaintDataCalculation.Calculators
{
    internal class BiorhythmCurvesPartialCalculator : PartialCalculatorBase
    {
        protected override void CalculateInternal()
        {
            var curves = new List<BiorhythmPaintData>();

            foreach (BiorhythmShape biorhythmShape in RawPaintData.BiorhythmShapes)
            {
                if (biorhythmShape == null || !biorhythmShape.IsVisible)
                    continue;

                curves.Add(new BiorhythmPaintData
                               {
                                   Points = CalculatePoints(biorhythmShape),
                                   Color = biorhythmShape.Color,
                                   LineWidth = biorhythmShape.LineWidth,
                                   LineStyle = biorhythmShape.LineStyle
                               });
            }

            AllPaintData.BiorhythmCurves = curves;
        }

        /// <summary>
        /// One point a day, at the centre of the day's column.
        /// </summary>
        private PointF[] CalculatePoints(BiorhythmShape biorhythmShape)
        {
            var points = new PointF[RawPaintData.TotalDays];

            for (int dayIndex = 0; dayIndex < points.Length; dayIndex++)
            {
                // A visible shape needs its Biorhythm set, because that rhythm is asked for a
                // value on every day. The day plotted is FirstDay plus the index.
                double value = biorhythmShape.Biorhythm.GetValue(biorhythmShape.Birthday, RawPaintData.FirstDay.AddDays(dayIndex));

                // The point sits at the centre of its column: with client left 10, Step 20 and day
                // 3, the column starts at 70 and x is 80.
                float x = GetDayColumn(dayIndex).Left + PaintLandmarks.Step / 2;
                // Screen y grows downward, so positive values rise above the middle. With Middle
                // 100, Amplitude 80 and a value of 0.5, y is 60, and a value of -1 gives 180.
                float y = Middle - PaintLandmarks.Amplitude * (float)value;
                points[dayIndex] = new PointF(x, y);
            }

            return points;
        }
    }
}
