/*
 * Event data naming the shape that BiorhythmShapeList has just removed.
 */
using System;

namespace SelvoTro.BiorhythmControls.Core.BiorhythmModel
{
    public class ItemRemovedEventArgs : EventArgs
    {
        public BiorhythmShape OldItem { get; private set; }

        public ItemRemovedEventArgs(BiorhythmShape oldItem)
        {
            OldItem = oldItem;
        }
    }
}
