/*
 * Draws each grid line segment with one shared one-pixel pen in the grid color. Drawing is skipped
 * when there is no grid data or no lines.
 */
using System.Collections;
using System.Drawing;

namespace SelvoTro.BiorhythmControls.Core.Painting.Painters
{
    internal class GridLinesPartialPainter : PartialPainterBase
    {
        protected override void PaintInternal()
        {
            bool dataToPaintContainsData = DataToPaint.GridLines != null && ContainsItems(DataToPaint.GridLines.Lines);
            if (!dataToPaintContainsData)
                return;

            using (var p = new Pen(DataToPaint.GridLines.Color))
            {
                foreach (var paintData in DataToPaint.GridLines.Lines)
                    Graphics.DrawLine(p, paintData.StartPoint, paintData.EndPoint);
            }
        }

        private static bool ContainsItems(IEnumerable enumerable)
        {
            // Reads at most one item to decide whether the sequence is empty.
            return enumerable.GetEnumerator().MoveNext();
        }
    }
}
