/*
 * Carries a shape name and its new ChartLineStyle as event data; with private setters, the
 * constructor is the only place either value is assigned here.
 */
using System;

namespace SelvoTro.BiorhythmControls.Core.BiorhythmModel
{
    public class ChartLineStyleChangedEventArgs : EventArgs
    {
        public string BiorhythmShapeName { get; private set; }

        public ChartLineStyle NewLineStyle { get; private set; }

        public ChartLineStyleChangedEventArgs(string biorhythmShapeName, ChartLineStyle newLineStyle)
        {
            BiorhythmShapeName = biorhythmShapeName;
            NewLineStyle = newLineStyle;
        }
    }
}
