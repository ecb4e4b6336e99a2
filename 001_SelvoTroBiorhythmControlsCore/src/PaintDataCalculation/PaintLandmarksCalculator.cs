/*
 * Derives one render's layout values from the raw options, the target rectangle and text
 * measurements. Calculate stores its inputs in fields and then runs fixed steps in order, each
 * reading what the earlier steps wrote. The client rectangle feeds the half height and step, the
 * font heights feed the margin, and the margin feeds the amplitude. Each call creates a new
 * PaintLandmarks.
 */
using System;
using System.Drawing;
using SelvoTro.BiorhythmControls.Core.Painting;

namespace SelvoTro.BiorhythmControls.Core.PaintDataCalculation
{
    internal class PaintLandmarksCalculator
    {
        private Graphics graphics;
        private RawPaintData currentOptions;
        private PaintLandmarks paintLandmarks;

        public PaintLandmarks Calculate(RawPaintData rawPaintData, RectangleF targetRectangle, Graphics graphics)
        {
            if (graphics == null) throw new ArgumentNullException("graphics");
            if (rawPaintData == null) throw new ArgumentNullException("rawPaintData");

            currentOptions = rawPaintData;
            this.graphics = graphics;

            paintLandmarks = new PaintLandmarks
                                 {
                                     TargetRectangle = targetRectangle
                                 };

            CalculateClientRectangle();
            CalculateDimensions();
            CalculateFontHeights();
            CalculateMargins();
            CalculateAmplitude();

            return paintLandmarks;
        }

        private void CalculateClientRectangle()
        {
            var clientRectangle = new RectangleF(paintLandmarks.TargetRectangle.Location, paintLandmarks.TargetRectangle.Size);
            // With a visible border, the client area shrinks by BorderWidth on every side. For
            // example, a 200x100 target with width 2 becomes 196x96, offset by 2,2.
            if (currentOptions.IsBorderVisible)
                clientRectangle.Inflate(-currentOptions.BorderWidth, -currentOptions.BorderWidth);

            paintLandmarks.ClientRectangle = clientRectangle;
        }

        private void CalculateDimensions()
        {
            paintLandmarks.HalfHeight = paintLandmarks.ClientRectangle.Height / 2;
            // Width is a float, so this is float division. A TotalDays of 0 does not throw; it
            // yields infinity, or NaN when the width is also 0.
            paintLandmarks.Step = paintLandmarks.ClientRectangle.Width / currentOptions.TotalDays;
        }

        private void CalculateFontHeights()
        {
            paintLandmarks.DaysFontHeight = graphics.MeasureString("0123456789", currentOptions.Font).Height;
            paintLandmarks.SundaysFontHeight = graphics.MeasureString("MoTuWeThFrSaSu", currentOptions.SundaysFont).Height;
        }

        private void CalculateMargins()
        {
            // The base margin of 10 stays when no labels sit at the top or bottom, or when the day
            // font is no taller than 10.
            paintLandmarks.Margin = 10;

            // Week day related
            bool showWeekDays = DayNumbersAreDisplayedTopOrBottom() || WeekDaysAreDisplayedTopOrBottom();
            if (!showWeekDays)
                return;

            if (paintLandmarks.DaysFontHeight > paintLandmarks.Margin)
            {
                // The margin becomes the taller of the two font heights plus 10. For example, days
                // 13 and Sundays 15 give 25.
                if (paintLandmarks.SundaysFontHeight > paintLandmarks.DaysFontHeight)
                    paintLandmarks.Margin = paintLandmarks.SundaysFontHeight + 10;
                else
                    paintLandmarks.Margin = paintLandmarks.DaysFontHeight + 10;
            }
        }

        private bool DayNumbersAreDisplayedTopOrBottom()
        {
            return currentOptions.AreDayNumbersVisible && (currentOptions.DayNumbersPosition == DayLabelPosition.Top || currentOptions.DayNumbersPosition == DayLabelPosition.Bottom);
        }

        private bool WeekDaysAreDisplayedTopOrBottom()
        {
            return currentOptions.AreWeekDaysVisible && (currentOptions.WeekDaysPosition == DayLabelPosition.Top || currentOptions.WeekDaysPosition == DayLabelPosition.Bottom);
        }

        private void CalculateAmplitude()
        {
            // Half of the height left after the top and bottom margins. For example, height 96
            // with margin 25 gives 23. The result is negative when the height is under twice the
            // margin.
            paintLandmarks.Amplitude = (paintLandmarks.ClientRectangle.Height - 2 * paintLandmarks.Margin) / 2;
        }
    }
}
