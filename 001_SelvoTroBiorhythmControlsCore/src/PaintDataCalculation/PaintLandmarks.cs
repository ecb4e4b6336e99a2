/*
 * Layout values computed once per render and handed to the calculator chain: drawing area, half
 * height, per-day step, label margin, curve amplitude and font heights.
 */
using System.Drawing;

namespace SelvoTro.BiorhythmControls.Core.PaintDataCalculation
{
    internal class PaintLandmarks
    {
        public RectangleF TargetRectangle;

        public RectangleF ClientRectangle;

        public float HalfHeight;

        public float Step;

        public float Margin;

        public float Amplitude;

        public float DaysFontHeight;

        public float SundaysFontHeight;
    }
}
