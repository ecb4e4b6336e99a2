/*
 * Fills AllPaintData.Border from the border settings while the border is shown. When the border is
 * hidden, Border is left as it was and this step does nothing.
 */
using SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData;

namespace SelvoTro.BiorhythmControls.Core.PaintDataCalculation.Calculators
{
    internal class BorderRectanglePartialCalculator : PartialCalculatorBase
    {
        protected override void CalculateInternal()
        {
            if (!RawPaintData.IsBorderVisible)
                return;

            // The client rectangle lies inside the border, so the border takes the whole target.
            AllPaintData.Border = new BorderPaintData
                                      {
                                          Rectangle = PaintLandmarks.TargetRectangle,
                                          LineWidth = RawPaintData.BorderWidth,
                                          LineColor = RawPaintData.BorderColor
                                      };
        }
    }
}
