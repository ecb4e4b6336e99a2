using System.Drawing;
using SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData;

namespace SelvoTro.BiorhythmControls.Core.Painting
{
    internal interface IPartialPainter
    {
        /// <summary>
        /// Chains the given painter after this one and returns it, so that chains read in order.
        /// </summary>
        IPartialPainter SetNext(IPartialPainter painter);

        void Paint(AllPaintData dataToPaint, Graphics graphics);
    }
}
