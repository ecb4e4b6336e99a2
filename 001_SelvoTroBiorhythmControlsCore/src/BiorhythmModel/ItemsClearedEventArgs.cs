/*
 * Event data holding a copy of every shape the list held before Clear emptied it.
 */
using System;
using System.Collections.Generic;

namespace SelvoTro.BiorhythmControls.Core.BiorhythmModel
{
    public class ItemsClearedEventArgs : EventArgs
    {
        public IList<BiorhythmShape> OldItems { get; private set; }

        public ItemsClearedEventArgs(IList<BiorhythmShape> oldItems)
        {
            OldItems = oldItems;
        }
    }
}
