/*
 * Draws each day label's text centered in its rectangle, choosing the normal or emphasized font
 * and brush per label. The brushes and string format are created once per paint and shared by all
 * labels.
 */
using System.Collections;
using System.Drawing;
using SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData;

namespace SelvoTro.BiorhythmControls.Core.Painting.Painters
{
    internal class DayLabelPartialPainter : PartialPainterBase
    {
        protected override void PaintInternal()
        {
            // Skips drawing when the labels object is null, its list is null, or the list yields
            // no items.
            bool dataToPaintContainsData = DataToPaint.DayLabels != null && DataToPaint.DayLabels.DayLabels != null && ContainsItems(DataToPaint.DayLabels.DayLabels);
            if (!dataToPaintContainsData)
                return;

            using (StringFormat sf = CreateStringFormat())
            {
                using (var normalBrush = new SolidBrush(DataToPaint.DayLabels.Color))
                using (var emphasizedBrush = new SolidBrush(DataToPaint.DayLabels.EmphasizedColor))
                {
                    foreach (DayLabelPaintData paintData in DataToPaint.DayLabels.DayLabels)
                        DrawDayLabel(paintData, normalBrush, emphasizedBrush, sf);
                }
            }
        }

        private static bool ContainsItems(IEnumerable enumerable)
        {
            // Peeks at one item to test for emptiness without walking the whole sequence.
            return enumerable.GetEnumerator().MoveNext();
        }

        private static StringFormat CreateStringFormat()
        {
            // Centers each label horizontally in its rectangle, keeps it on one line, and applies
            // no ellipsis or word trimming.
            return new StringFormat
                       {
                           Alignment = StringAlignment.Center,
                           FormatFlags = StringFormatFlags.NoWrap,
                           Trimming = StringTrimming.None
                       };
        }

        private void DrawDayLabel(DayLabelPaintData paintData, Brush normalBrush, Brush emphasizedBrush, StringFormat daysStringFormat)
        {
            // IsEmphasized selects the emphasized font and brush together. DrawString rejects a
            // null font, so EmphasizedFont must be set whenever any label is emphasized.
            if (paintData.IsEmphasized)
                Graphics.DrawString(paintData.Text, DataToPaint.DayLabels.EmphasizedFont, emphasizedBrush, paintData.Rectangle, daysStringFormat);
            else
                Graphics.DrawString(paintData.Text, DataToPaint.DayLabels.Font, normalBrush, paintData.Rectangle, daysStringFormat);
        }
    }
}
