/*
 * Keeps a chart's shapes in order and reports every change to them. Collection<T> routes Add,
 * Insert, Remove, RemoveAt, the indexer setter and Clear through the four overridden methods. Each
 * public change therefore raises one event, after the underlying list has already changed.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;

namespace SelvoTro.BiorhythmControls.Core.BiorhythmModel
{
    /// <summary>
    /// The ordered shapes of a chart; every change of the list is told by an event.
    /// </summary>
    public class BiorhythmShapeList : Collection<BiorhythmShape>
    {
        public event EventHandler<ItemAddedEventArgs> ItemAdded;

        public event EventHandler<ItemRemovedEventArgs> ItemRemoved;

        public event EventHandler<ItemSetEventArgs> ItemSet;

        public event EventHandler<ItemsClearedEventArgs> ItemsCleared;

        /// <summary>
        /// Shapes are added one at a time, so ItemAdded fires once per shape in sequence order. A
        /// null sequence throws before anything is added.
        /// </summary>
        public void AddRange(IEnumerable<BiorhythmShape> biorhythmShapes)
        {
            foreach (BiorhythmShape biorhythmShape in biorhythmShapes)
                Add(biorhythmShape);
        }

        protected override void InsertItem(int index, BiorhythmShape item)
        {
            base.InsertItem(index, item);

            if (ItemAdded != null)
                ItemAdded(this, new ItemAddedEventArgs(item));
        }

        protected override void RemoveItem(int index)
        {
            // The shape is read before removal, because afterwards the index points at the next
            // shape or lies out of range.
            BiorhythmShape oldItem = this[index];
            base.RemoveItem(index);

            if (ItemRemoved != null)
                ItemRemoved(this, new ItemRemovedEventArgs(oldItem));
        }

        protected override void SetItem(int index, BiorhythmShape item)
        {
            BiorhythmShape oldItem = this[index];
            base.SetItem(index, item);

            if (ItemSet != null)
                ItemSet(this, new ItemSetEventArgs(oldItem, item));
        }

        protected override void ClearItems()
        {
            // The shapes are copied first, since base.ClearItems empties this same list. The event
            // then carries every shape that was removed.
            var oldItems = new List<BiorhythmShape>(this);
            base.ClearItems();

            if (ItemsCleared != null)
                ItemsCleared(this, new ItemsClearedEventArgs(oldItems));
        }
    }
}
