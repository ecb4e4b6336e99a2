/*
 * While the X day is shown, outlines the column at XDayIndex with the X-day border colour and
 * width. The index is used as given, and no date lookup happens here.
 */
using SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData;

namespace SelvoTro.BiorhythmControls.Core.PaintDataCalculation.Calculators
{
    internal class XDayRectanglePartialCalculator : PartialCalculatorBase
    {
        protected override void CalculateInternal()
        {
            if (!RawPaintData.IsXDayVisible)
                return;

            AllPaintData.XDayMarker = new XDayRectanglePaintData
                                          {
                                              Rectangle = GetDayColumn(RawPaintData.XDayIndex),
                                              LineColor = RawPaintData.XDayBorderColor,
                                              LineWidth = RawPaintData.XDayBorderWidth
                                          };
        }
    }
}
