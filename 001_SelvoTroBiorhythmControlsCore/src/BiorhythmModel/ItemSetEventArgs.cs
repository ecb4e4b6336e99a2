/*
 * Event data for replacing the shape at an index: the shape taken out and the shape put in its
 * place.
 */
using System;

namespace SelvoTro.BiorhythmControls.Core.BiorhythmModel
{
    public class ItemSetEventArgs : EventArgs
    {
        public BiorhythmShape OldItem { get; private set; }

        public BiorhythmShape NewItem { get; private set; }

        public ItemSetEventArgs(BiorhythmShape oldItem, BiorhythmShape newItem)
        {
            OldItem = oldItem;
            NewItem = newItem;
        }
    }
}
