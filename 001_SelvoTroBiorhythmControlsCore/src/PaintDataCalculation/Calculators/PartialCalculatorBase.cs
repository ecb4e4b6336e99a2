/*
 * Runs one step of the chain, then passes the same three objects to the next step, so every step
 * writes into one AllPaintData in chain order. Calculate stores its arguments in protected fields
 * before calling CalculateInternal. Middle, GetDayColumn and those fields are therefore meaningful
 * only from inside that call.
 */
using System;
using System.Drawing;
using SelvoTro.BiorhythmControls.Core.Painting;
using SelvoTro.BiorhythmControls.Core.PaintDataCalculation.PaintData;

namespace SelvoTro.BiorhythmControls.Core.PaintDataCalculation.Calculators
{
    internal abstract class PartialCalculatorBase : IPartialCalculator
    {
        private IPartialCalculator nextCalculator;
        protected RawPaintData RawPaintData;
        protected PaintLandmarks PaintLandmarks;
        protected AllPaintData AllPaintData;

        public IPartialCalculator SetNext(IPartialCalculator calculator)
        {
            nextCalculator = calculator;
            return calculator;
        }

        public void Calculate(RawPaintData rawPaintData, PaintLandmarks paintLandmarks, AllPaintData allPaintData)
        {
            // All three arguments are checked before anything is stored, so a null stops the chain
            // at this link before any writing happens.
            if (rawPaintData == null) throw new ArgumentNullException("rawPaintData");
            if (paintLandmarks == null) throw new ArgumentNullException("paintLandmarks");
            if (allPaintData == null) throw new ArgumentNullException("allPaintData");

            RawPaintData = rawPaintData;
            PaintLandmarks = paintLandmarks;
            AllPaintData = allPaintData;

            CalculateInternal();

            if (nextCalculator != null)
                nextCalculator.Calculate(rawPaintData, paintLandmarks, allPaintData);
        }

        protected abstract void CalculateInternal();

        protected float Middle
        {
            // The zero line is the client top plus HalfHeight: a top of 10 and a half height of 90
            // give 100.
            get { return PaintLandmarks.ClientRectangle.Top + PaintLandmarks.HalfHeight; }
        }

        /// <summary>
        /// The column of the day at the given index, over the client rectangle's whole height.
        /// </summary>
        protected RectangleF GetDayColumn(int dayIndex)
        {
            RectangleF clientRectangle = PaintLandmarks.ClientRectangle;
            // With client left 10 and Step 20, day 3 spans x from 70 to 90 over the client
            // rectangle's full height.
            return new RectangleF(clientRectangle.Left + dayIndex * PaintLandmarks.Step, clientRectangle.Top, PaintLandmarks.Step, clientRectangle.Height);
        }
    }
}
