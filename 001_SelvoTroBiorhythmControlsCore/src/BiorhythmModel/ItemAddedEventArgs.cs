/*
 * Event data naming the shape that BiorhythmShapeList has just inserted.
 */
using System;

namespace SelvoTro.BiorhythmControls.Core.BiorhythmModel
{
    public class ItemAddedEventArgs : EventArgs
    {
        public BiorhythmShape NewItem { get; private set; }

        public ItemAddedEventArgs(BiorhythmShape newItem)
        {
            NewItem = newItem;
        }
    }
}
