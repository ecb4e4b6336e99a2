/*
 * Carries a shape name and its new visibility flag as event data; the name is stored without any
 * null or empty check.
 */
using System;

namespace SelvoTro.BiorhythmControls.Core.BiorhythmModel
{
    public class ChartVisibilityChangedEventArgs : EventArgs
    {
        public string BiorhythmShapeName { get; private set; }

        public bool NewVisibility { get; private set; }

        public ChartVisibilityChangedEventArgs(string biorhythmShapeName, bool newVisibility)
        {
            BiorhythmShapeName = biorhythmShapeName;
            NewVisibility = newVisibility;
        }
    }
}
