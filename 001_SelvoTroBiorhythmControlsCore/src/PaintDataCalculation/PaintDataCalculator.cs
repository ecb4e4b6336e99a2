/*
 * Turns raw chart settings into ready-to-draw paint data in two stages. First it measures layout
 * values against the given Graphics and target rectangle: client area, per-day step, margins and
 * amplitude. Then it passes those values, with the raw data, to a fixed chain of partial
 * calculators that work on one shared AllPaintData result. The chain is built once in the
 * constructor and reused for every Calculate call.
 */
using System;
using System.Drawing;
using SelvoTro.BiorhythmControls.Core.Painting;
using SelvoTro.BiorhythmControls.Core.PaintDataCalculation.Calculators;
using SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData;

namespace SelvoTro.BiorhythmControls.Core.PaintDataCalculation
{
    public class PaintDataCalculator
    {
        private readonly WeekDayNameProvider weekDaysNamesProvider;
        private readonly PaintLandmarksCalculator paintLandmarksCalculator;
        private readonly IPartialCalculator partialCalculator;

        public PaintDataCalculator(WeekDayNameProvider weekDaysNamesProvider)
        {
            if (weekDaysNamesProvider == null) throw new ArgumentNullException("weekDaysNamesProvider");

            this.weekDaysNamesProvider = weekDaysNamesProvider;

            paintLandmarksCalculator = new PaintLandmarksCalculator();
            // The chain is built after weekDaysNamesProvider is assigned, because the day-label
            // calculator inside the chain is constructed with it.
            partialCalculator = CreatePartialCalculatorsChain();
        }

        private IPartialCalculator CreatePartialCalculatorsChain()
        {
            var todayRectanglePartialCalculator = new TodayRectanglePartialCalculator();
            var gridLinesPartialCalculator = new GridLinesPartialCalculator();
            var biorhythmCurvesPartialCalculator = new BiorhythmCurvesPartialCalculator();
            var xDayRectanglePartialCalculator = new XDayRectanglePartialCalculator();
            var dayLabelsPartialCalculator = new DayLabelsPartialCalculator(weekDaysNamesProvider);
            var borderRectanglePartialCalculator = new BorderRectanglePartialCalculator();

            // The calculators are linked in the same order as the painter chain: today rectangle,
            // grid lines, curves, x-day rectangle, day labels, border.
            todayRectanglePartialCalculator.SetNext(gridLinesPartialCalculator);
            gridLinesPartialCalculator.SetNext(biorhythmCurvesPartialCalculator);
            biorhythmCurvesPartialCalculator.SetNext(xDayRectanglePartialCalculator);
            xDayRectanglePartialCalculator.SetNext(dayLabelsPartialCalculator);
            dayLabelsPartialCalculator.SetNext(borderRectanglePartialCalculator);

            return todayRectanglePartialCalculator;
        }

        public AllPaintData Calculate(RawPaintData rawPaintData, Graphics graphics, RectangleF targetRectangle)
        {
            var allPaintData = new AllPaintData(); 

            PaintLandmarks paintLandmarks = paintLandmarksCalculator.Calculate(rawPaintData, targetRectangle, graphics);
            // The head of the chain receives the new, empty result object, and that same instance
            // is returned to the caller.
            partialCalculator.Calculate(rawPaintData, paintLandmarks, allPaintData);

            return allPaintData;
        }
    }
}
