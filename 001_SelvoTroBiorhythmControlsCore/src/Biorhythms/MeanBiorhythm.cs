/*
 * Averages two rhythms for the same birthday and day: GetValue asks each one and halves the sum.
 * Values of 1 and -0.5 give 0.25, and inputs within -1..1 keep the result within that range too.
 */
using System;

namespace SelvoTro.BiorhythmControls.Core.Biorhythms
{
    /// <summary>
    /// A secondary rhythm: the mean of two primary rhythms.
    /// </summary>
    public abstract class MeanBiorhythm : IBiorhythm
    {
        private readonly IBiorhythm first;
        private readonly IBiorhythm second;

        public string Name { get; private set; }

        protected MeanBiorhythm(string name, IBiorhythm first, IBiorhythm second)
        {
            Name = name;
            this.first = first;
            this.second = second;
        }

        public double GetValue(DateTime birthday, DateTime day)
        {
            return (first.GetValue(birthday, day) + second.GetValue(birthday, day)) / 2;
        }
    }
}
