/*
 * Holds all the computed paint data for one chart render. If any member is null, the matching
 * painter skips that element.
 */
using System.Collections.Generic;

namespace SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData
{
    public class AllPaintData
    {
        public BorderPaintData Border;

        public DayLabelsPaintData DayLabels;

        public GridLinesPaintData GridLines;

        public IEnumerable<BiorhythmPaintData> BiorhythmCurves;

        public TodayRectanglePaintData TodayMarker;

        public XDayRectanglePaintData XDayMarker;
    }
}
