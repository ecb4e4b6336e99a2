/*
 * One link of a calculation chain. SetNext returns its argument, so links can be joined as
 * a.SetNext(b).SetNext(c).
 */
using SelvoTro.BiorhythmControls.Core.Painting;
using SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData;

namespace SelvoTro.BiorhythmControls.Core.PaintDataCalculation.Calculators
{
    internal interface IPartialCalculator
    {
        IPartialCalculator SetNext(IPartialCalculator calculator);

        void Calculate(RawPaintData rawPaintData, PaintLandmarks paintLandmarks, AllPaintData allPaintData);
    }
}
