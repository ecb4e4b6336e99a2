/*
 * Holds the settings of one chart curve and reports each change on its own event. Every setter
 * compares the new value with the stored one. It returns early when they match, and otherwise
 * stores the value and raises that property's event through OnChanged. Listeners therefore read
 * the new value already in place and hear nothing when the same value is assigned again. The curve
 * calculator later reads these values and skips the shape while IsVisible is false.
 */
using System;
using System.Drawing;
using SelvoTro.BiorhythmControls.Core.Biorhythms;

namespace SelvoTro.BiorhythmControls.Core.BiorhythmModel
{
    /// <summary>
    /// One curve of the chart: which biorhythm, for which birthday, and how it is drawn.
    /// </summary>
    public class BiorhythmShape
    {
        public string Name { get; set; }

        private IBiorhythm biorhythm;

        public IBiorhythm Biorhythm
        {
            get { return biorhythm; }
            set
            {
                // This is a reference comparison, so a fresh instance of the same rhythm class
                // still counts as a change and raises BiorhythmChanged.
                if (value == biorhythm)
                    return;

                biorhythm = value;
                OnChanged(BiorhythmChanged);
            }
        }

        public event EventHandler BiorhythmChanged;

        private DateTime birthday;

        public DateTime Birthday
        {
            get { return birthday; }
            set
            {
                // DateTime equality compares ticks, so a birthday that differs only in time of day
                // fires BirthdayChanged, even though the rhythms use the date alone.
                if (value == birthday)
                    return;

                birthday = value;
                OnChanged(BirthdayChanged);
            }
        }

        public event EventHandler BirthdayChanged;

        private Color color;

        public Color Color
        {
            get { return color; }
            set
            {
                // Color.Equals also compares how the colour was made, so a named colour and the
                // same ARGB value built with FromArgb count as different and fire the event.
                if (value.Equals(color))
                    return;

                color = value;
                OnChanged(ChartColorChanged);
            }
        }

        public event EventHandler ChartColorChanged;

        private bool isVisible;

        public bool IsVisible
        {
            get { return isVisible; }
            set
            {
                if (value == isVisible)
                    return;

                isVisible = value;
                OnChanged(ChartVisibilityChanged);
            }
        }

        public event EventHandler ChartVisibilityChanged;

        private int lineWidth;

        public int LineWidth
        {
            get { return lineWidth; }
            set
            {
                if (value == lineWidth)
                    return;

                lineWidth = value;
                OnChanged(ChartLineWidthChanged);
            }
        }

        public event EventHandler ChartLineWidthChanged;

        private ChartLineStyle lineStyle;

        public ChartLineStyle LineStyle
        {
            get { return lineStyle; }
            set
            {
                if (value == lineStyle)
                    return;

                lineStyle = value;
                OnChanged(ChartLineStyleChanged);
            }
        }

        public event EventHandler ChartLineStyleChanged;

        /// <summary>
        /// The event's delegate arrives as an argument, so the null check and the call use the same
        /// snapshot. With no subscribers the delegate is null and nothing is raised.
        /// </summary>
        private void OnChanged(EventHandler handler)
        {
            if (handler != null)
                handler(this, EventArgs.Empty);
        }
    }
}
