/*
 * Carries a shape name and its new System.Drawing Color as event data; the setters are private, so
 * both values are set only by the constructor.
 */
using System;
using System.Drawing;

namespace SelvoTro.BiorhythmControls.Core.BiorhythmModel
{
    public class ChartColorChangedEventArgs : EventArgs
    {
        public string BiorhythmShapeName { get; private set; }

        public Color NewColor { get; private set; }

        public ChartColorChangedEventArgs(string biorhythmShapeName, Color newColor)
        {
            BiorhythmShapeName = biorhythmShapeName;
            NewColor = newColor;
        }
    }
}
