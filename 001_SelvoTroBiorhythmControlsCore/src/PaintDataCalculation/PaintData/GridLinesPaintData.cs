/*
 * Grid line segments, all drawn with one pen of this color.
 */
using System.Collections.Generic;
using System.Drawing;

namespace SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData
{
    public class GridLinesPaintData
    {
        public IEnumerable<Line> Lines;

        public Color Color;
    }
}
