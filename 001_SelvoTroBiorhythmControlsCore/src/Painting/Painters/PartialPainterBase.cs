/*
 * Base for a chain of painters. Paint stores the data and Graphics in fields, runs the subclass's
 * PaintInternal, then forwards the same arguments to the next painter.
 */
using System;
using System.Drawing;
using SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData;

namespace SelvoTro.BiorhythmControls.Core.Painting.Painters
{
    internal abstract class PartialPainterBase : IPartialPainter
    {
        private IPartialPainter nextPainter;
        protected Graphics Graphics;
        protected AllPaintData DataToPaint;

        public IPartialPainter SetNext(IPartialPainter painter)
        {
            // Returns the painter passed in rather than this one, so calls can be chained to build
            // the sequence front to back.
            nextPainter = painter;
            return painter;
        }

        public void Paint(AllPaintData dataToPaint, Graphics graphics)
        {
            if (graphics == null) throw new ArgumentNullException("graphics");
            if (dataToPaint == null) throw new ArgumentNullException("dataToPaint");

            DataToPaint = dataToPaint;
            Graphics = graphics;

            PaintInternal();

            if (nextPainter != null)
                nextPainter.Paint(dataToPaint, graphics);
        }

        protected abstract void PaintInternal();
    }
}
