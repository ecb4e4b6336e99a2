/*
 * Builds the text boxes for day numbers and weekday names. Each shown day gets up to two labels,
 * the number first and then the weekday name. Each label sits in that day's column, in the row its
 * own position setting selects. A position of None drops that label even when its kind is switched
 * on. The result replaces AllPaintData.DayLabels, together with the normal and Sunday colours and
 * fonts.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData;

namespace SelvoTro.BiorhythmControls.Core.PaintDataCalculation.Calculators
{
    internal class DayLabelsPartialCalculator : PartialCalculatorBase
    {
        private readonly WeekDayNameProvider weekDayNameProvider;

        public DayLabelsPartialCalculator(WeekDayNameProvider weekDayNameProvider)
        {
            // The provider is required at construction, because every weekday label is looked up
            // through it.
            if (weekDayNameProvider == null) throw new ArgumentNullException("weekDayNameProvider");

            this.weekDayNameProvider = weekDayNameProvider;
        }

        protected override void CalculateInternal()
        {
            var dayLabels = new List<DayLabelPaintData>();

            for (int dayIndex = 0; dayIndex < RawPaintData.TotalDays; dayIndex++)
            {
                DateTime day = RawPaintData.FirstDay.AddDays(dayIndex);

                if (RawPaintData.AreDayNumbersVisible)
                    AddDayLabel(dayLabels, day.Day.ToString(), day, dayIndex, RawPaintData.DayNumbersPosition);

                if (RawPaintData.AreWeekDaysVisible)
                    AddDayLabel(dayLabels, weekDayNameProvider.GetWeekDayName(day.DayOfWeek), day, dayIndex, RawPaintData.WeekDaysPosition);
            }

            AllPaintData.DayLabels = new DayLabelsPaintData
                                         {
                                             Color = RawPaintData.ForeColor,
                                             Font = RawPaintData.Font,
                                             EmphasizedColor = RawPaintData.SundaysColor,
                                             EmphasizedFont = RawPaintData.SundaysFont,
                                             DayLabels = dayLabels
                                         };
        }

        private void AddDayLabel(List<DayLabelPaintData> dayLabels, string text, DateTime day, int dayIndex, DayLabelPosition position)
        {
            if (position == DayLabelPosition.None)
                return;

            RectangleF dayColumn = GetDayColumn(dayIndex);
            // Taking the taller of the two fonts gives normal and Sunday labels one height, so all
            // labels in a row line up.
            float height = Math.Max(PaintLandmarks.DaysFontHeight, PaintLandmarks.SundaysFontHeight);

            // IsEmphasized is true only for Sundays while AreSundaysEmphasized is set, and both
            // kinds of label on that day get it.
            dayLabels.Add(new DayLabelPaintData
                              {
                                  Text = text,
                                  Rectangle = new RectangleF(dayColumn.Left, GetLabelTop(position, height), dayColumn.Width, height),
                                  IsEmphasized = RawPaintData.AreSundaysEmphasized && day.DayOfWeek == DayOfWeek.Sunday
                              });
        }

        private float GetLabelTop(DayLabelPosition position, float height)
        {
            RectangleF clientRectangle = PaintLandmarks.ClientRectangle;
            // This offset centres a label vertically within a margin band: Margin 20 and height 12
            // give 4. A label taller than the margin gives a negative offset and overhangs the
            // band.
            float centredInMargin = (PaintLandmarks.Margin - height) / 2;

            switch (position)
            {
                case DayLabelPosition.Top:
                    return clientRectangle.Top + centredInMargin;

                case DayLabelPosition.Bottom:
                    // Bottom band: with client bottom 200, Margin 20 and offset 4, the label's top
                    // is at 184.
                    return clientRectangle.Bottom - PaintLandmarks.Margin + centredInMargin;

                case DayLabelPosition.BelowMiddle:
                    // Places the label just under the zero line, leaving a gap of two units.
                    return Middle + 2;

                // Footer, and any value not handled above, puts the label flush against the client
                // bottom with no centring.
                default:
                    return clientRectangle.Bottom - height;
            }
        }
    }
}
