/*
 * Carries a shape name and its new line width as event data; the width is stored unchecked, so
 * zero or negative values pass through unchanged.
 */
using System;

namespace SelvoTro.BiorhythmControls.Core.BiorhythmModel
{
    public class ChartLineWidthChangedEventArgs : EventArgs
    {
        public string BiorhythmShapeName { get; private set; }

        public int NewLineWidth { get; private set; }

        public ChartLineWidthChangedEventArgs(string biorhythmShapeName, int newLineWidth)
        {
            BiorhythmShapeName = biorhythmShapeName;
            NewLineWidth = newLineWidth;
        }
    }
}
