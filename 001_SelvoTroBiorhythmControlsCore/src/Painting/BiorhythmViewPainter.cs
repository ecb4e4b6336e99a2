/*
 * Renders a chart by first computing all paint data for the target rectangle. It then passes that
 * data through a chain of partial painters, each drawing one element onto the same Graphics. The
 * chain is built once per instance and reused for every Paint call.
 */
using System;
using System.Drawing;
using SelvoTro.BiorhythmControls.Core.Painting.Painters;
using SelvoTro.BiorhythmControls.Core.PaintDataCalculation;
using SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData;

namespace SelvoTro.BiorhythmControls.Core.Painting
{
    internal class BiorhythmViewPainter : IPainter
    {
        private readonly PaintDataCalculator paintDataCalculator;
        private readonly IPartialPainter partialPainter;

        public BiorhythmViewPainter(PaintDataCalculator paintDataCalculator)
        {
            if (paintDataCalculator == null) throw new ArgumentNullException("paintDataCalculator");
            this.paintDataCalculator = paintDataCalculator;

            partialPainter = CreatePartialPainterChain();
        }

        public void Paint(RawPaintData rawPaintData, Graphics graphics, RectangleF targetRectangle)
        {
            if (rawPaintData == null) throw new ArgumentNullException("rawPaintData");
            if (graphics == null) throw new ArgumentNullException("graphics");

            AllPaintData calculatedData = paintDataCalculator.Calculate(rawPaintData, graphics, targetRectangle);
            partialPainter.Paint(calculatedData, graphics);
        }

        private static IPartialPainter CreatePartialPainterChain()
        {
            IPartialPainter todayRectanglePartialPainter = new TodayRectanglePartialPainter();
            // SetNext returns its argument, so each chained call appends after the previous
            // painter. The order sets the layering: the filled today rectangle is painted first,
            // at the bottom, and the border last, on top.
            todayRectanglePartialPainter.SetNext(new GridLinesPartialPainter())
                                        .SetNext(new BiorhythmCurvesPartialPainter())
                                        .SetNext(new XDayRectanglePartialPainter())
                                        .SetNext(new DayLabelPartialPainter())
                                        .SetNext(new BorderPartialPainter());

            return todayRectanglePartialPainter;
        }
    }
}
