/*
 * Mutable value type holding the two endpoints of a segment. Because it is a struct, assignment
 * copies it, so changing a copy's points leaves the stored value unchanged.
 */
using System.Drawing;

namespace SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData
{
    public struct Line
    {
        private PointF startPoint;
        private PointF endPoint;

        public PointF StartPoint
        {
            get { return startPoint; }
            set { startPoint = value; }
        }

        public PointF EndPoint
        {
            get { return endPoint; }
            set { endPoint = value; }
        }

        public Line(PointF startPoint, PointF endPoint)
        {
            this.startPoint = startPoint;
            this.endPoint = endPoint;
        }
    }
}
