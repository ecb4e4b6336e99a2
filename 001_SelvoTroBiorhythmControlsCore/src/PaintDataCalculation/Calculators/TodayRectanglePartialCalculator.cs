/*
 * Shades the column of the current local date with TodayBackColor when that date lies among the
 * shown days. Otherwise TodayMarker is left as it was.
 */
using System;
using SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData;

namespace SelvoTro.BiorhythmControls.Core.PaintDataCalculation.Calculators
{
    internal class TodayRectanglePartialCalculator : PartialCalculatorBase
    {
        protected override void CalculateInternal()
        {
            // Both sides are midnight dates, so the difference is whole days. A FirstDay five days
            // ago gives 5, and a FirstDay in the future gives a negative index, which hides the
            // marker.
            int todayIndex = (int)(DateTime.Today - RawPaintData.FirstDay.Date).TotalDays;
            bool todayIsShown = todayIndex >= 0 && todayIndex < RawPaintData.TotalDays;
            if (!todayIsShown)
                return;

            AllPaintData.TodayMarker = new TodayRectanglePaintData
                                           {
                                               Rectangle = GetDayColumn(todayIndex),
                                               Color = RawPaintData.TodayBackColor
                                           };
        }
    }
}
