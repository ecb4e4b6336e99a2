/*
 * Keeps the last 100 paint durations in a rolling list and averages them.
 */
using System.Collections.Generic;

namespace SelvoTro.BiorhythmControls.WinForms.Statistics
{
    internal class PaintStatistics
    {
        private readonly List<long> paintTimes = new List<long>();

        public void RecordPaintTime(long paintTime)
        {
            paintTimes.Add(paintTime);

            // Dropping the oldest entry caps the list at 100 values. RemoveAt(0) shifts all the
            // remaining entries down by one.
            if (paintTimes.Count > 100)
                paintTimes.RemoveAt(0);
        }

        public long GetAveragePaintTime()
        {
            // With an empty list the average is 0 rather than a divide-by-zero error. Integer
            // division truncates; for example, 10, 20 and 25 average to 18.
            int avgDimension = paintTimes.Count < 100 ? paintTimes.Count : 100;

            bool isFirstCalculation = avgDimension == 0;
            if (isFirstCalculation)
                return 0;

            long totalTime = CalculatePaintTotalTime();
            return totalTime / avgDimension;
        }

        private long CalculatePaintTotalTime()
        {
            long totalTime = 0;

            int startIndex = paintTimes.Count < 100 ? 0 : paintTimes.Count - 100;
            for (int i = paintTimes.Count - 1; i >= startIndex; i--)
                totalTime += paintTimes[i];

            return totalTime;
        }
    }
}
