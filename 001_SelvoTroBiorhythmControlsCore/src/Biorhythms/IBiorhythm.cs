using System;

namespace SelvoTro.BiorhythmControls.Core.Biorhythms
{
    public interface IBiorhythm
    {
        string Name { get; }

        /// <summary>
        /// The rhythm's value, from -1 to 1, on the given day for someone born on the birthday.
        /// </summary>
        double GetValue(DateTime birthday, DateTime day);
    }
}
