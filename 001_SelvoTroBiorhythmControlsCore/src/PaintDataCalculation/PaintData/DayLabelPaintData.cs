/*
 * One label's text and layout box. An emphasized label uses the emphasized font and color.
 */
using System.Drawing;

namespace SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData
{
    public class DayLabelPaintData
    {
        public string Text;

        public RectangleF Rectangle;

        public bool IsEmphasized;
    }
}
