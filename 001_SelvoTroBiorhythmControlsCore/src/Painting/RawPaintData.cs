/*
 * Plain bag of chart settings that feeds layout measurement and paint-data calculation.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using SelvoTro.BiorhythmControls.Core.BiorhythmModel;

namespace SelvoTro.BiorhythmControls.Core.Painting
{
    public class RawPaintData
    {
        public Color ForeColor;

        public Color TodayBackColor;

        public bool IsGridVisible;

        public Color GridColor;

        /// <summary>
        /// Number of days across the chart; the horizontal step per day is the client width divided
        /// by this.
        /// </summary>
        public int TotalDays;

        public bool AreDayNumbersVisible;

        public DayLabelPosition DayNumbersPosition;

        public bool AreWeekDaysVisible;

        public DayLabelPosition WeekDaysPosition;

        public Font Font;

        /// <summary>
        /// Also measured for text height when sizing the top and bottom label margin.
        /// </summary>
        public Font SundaysFont;

        public bool AreSundaysEmphasized;

        public Color SundaysColor;

        public DateTime FirstDay;

        public IList<BiorhythmShape> BiorhythmShapes;

        public bool IsBorderVisible;

        public Color BorderColor;

        /// <summary>
        /// When IsBorderVisible is set, this amount is taken off every side of the client area.
        /// </summary>
        public int BorderWidth;

        public int XDayIndex;

        public bool IsXDayVisible;

        public Color XDayBorderColor;

        public int XDayBorderWidth;
    }
}
