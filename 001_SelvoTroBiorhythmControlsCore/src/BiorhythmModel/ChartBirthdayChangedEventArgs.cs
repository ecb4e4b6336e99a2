/*
 * Carries a shape name and its new birthday as event data; the DateTime is stored as passed, with
 * its time of day and Kind unchanged.
 */
using System;

namespace SelvoTro.BiorhythmControls.Core.BiorhythmModel
{
    public class ChartBirthdayChangedEventArgs : EventArgs
    {
        public string BiorhythmShapeName { get; private set; }

        public DateTime NewBirthday { get; private set; }

        public ChartBirthdayChangedEventArgs(string biorhythmShapeName, DateTime newBirthday)
        {
            BiorhythmShapeName = biorhythmShapeName;
            NewBirthday = newBirthday;
        }
    }
}
