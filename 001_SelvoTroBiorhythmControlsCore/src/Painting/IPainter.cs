/*
 * Draws the chart described by raw paint data into a rectangle of a Graphics.
 */
using System.Drawing;

namespace SelvoTro.BiorhythmControls.Core.Painting
{
    public interface IPainter
    {
        void Paint(RawPaintData rawPaintData, Graphics graphics, RectangleF targetRectangle);
    }
}
