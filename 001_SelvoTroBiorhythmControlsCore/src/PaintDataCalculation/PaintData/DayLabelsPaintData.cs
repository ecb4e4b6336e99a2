/*
 * Shared fonts and colors, plus the labels themselves. Each label's IsEmphasized flag selects the
 * normal or the emphasized font-and-color pair.
 */
using System.Collections.Generic;
using System.Drawing;

namespace SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData
{
    public class DayLabelsPaintData
    {
        public Color Color;

        public Font Font;

        public Color EmphasizedColor;

        public Font EmphasizedFont;

        public IEnumerable<DayLabelPaintData> DayLabels;
    }
}
