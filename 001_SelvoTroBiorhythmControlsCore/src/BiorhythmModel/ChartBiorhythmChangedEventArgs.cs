/*
 * Carries event data pairing a shape name with its new IBiorhythm; the constructor stores both as
 * given, with no null or name checks.
 */
using System;
using SelvoTro.BiorhythmControls.Core.Biorhythms;

namespace SelvoTro.BiorhythmControls.Core.BiorhythmModel
{
    public class ChartBiorhythmChangedEventArgs : EventArgs
    {
        public string BiorhythmShapeName { get; private set; }

        public IBiorhythm NewBiorhythm { get; private set; }

        public ChartBiorhythmChangedEventArgs(string biorhythmShapeName, IBiorhythm newBiorhythm)
        {
            BiorhythmShapeName = biorhythmShapeName;
            NewBiorhythm = newBiorhythm;
        }
    }
}
