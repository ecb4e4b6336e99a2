using System;

namespace SelvoTro.BiorhythmControls.Core.Biorhythms
{
    /// <summary>
    /// A primary rhythm: a sine wave of a fixed number of days, counted from the birthday.
    /// </summary>
    public abstract class SineBiorhythm : IBiorhythm
    {
        private readonly int periodInDays;

        public string Name { get; private set; }

        protected SineBiorhythm(string name, int periodInDays)
        {
            Name = name;
            this.periodInDays = periodInDays;
        }

        public double GetValue(DateTime birthday, DateTime day)
        {
            double daysSinceBirth = (day.Date - birthday.Date).TotalDays;
            return Math.Sin(2 * Math.PI * daysSinceBirth / periodInDays);
        }
    }
}
