/*
 * Checks the curve values. Each primary biorhythm must be a sine wave over whole days since the
 * birthday, using its own period. Each secondary biorhythm must be the mean of two primaries.
 */
using System;
using SelvoTro.BiorhythmControls.Core.Biorhythms;
using Xunit;

namespace SelvoTro.BiorhythmControls.Tests
{
    public class BiorhythmValueTests
    {
        [Fact]
        public void PrimariesAreSineWavesAndSecondariesTheMeanOfTwo()
        {
            var birthday = new DateTime(1980, 6, 13);
            DateTime day = birthday.AddDays(1000);
            var primaries = new IBiorhythm[] { new PhysicalBiorhythm(), new EmotionalBiorhythm(), new IntellectualBiorhythm(), new IntuitiveBiorhythm(), new EstheticBiorhythm(), new SelfAwarenessBiorhythm(), new SpiritualBiorhythm() };
            // Periods in days, in the same order as the primaries above.
            int[] periods = { 23, 28, 33, 38, 43, 48, 53 };

            for (int i = 0; i < primaries.Length; i++)
                Assert.Equal(Math.Sin(2 * Math.PI * 1000 / periods[i]), primaries[i].GetValue(birthday, day.AddHours(20)), 9);

            // Day 7 is a quarter of the 28-day emotional period, so the value is sin(2π·7/28) =
            // sin(π/2) = 1.
            Assert.Equal(1, new EmotionalBiorhythm().GetValue(birthday, birthday.AddDays(7)), 9);
            Assert.Equal("Physical", primaries[0].Name);

            var secondaries = new IBiorhythm[] { new PassionBiorhythm(), new MasteryBiorhythm(), new WisdomBiorhythm(), new PerceptionBiorhythm(), new PsychicBiorhythm(), new SuccessBiorhythm() };
            // Row i gives the two primary indexes for secondary i: for example, Passion averages
            // Physical and Emotional, and Success averages Intellectual and Intuitive.
            int[,] pairs = { { 0, 1 }, { 0, 2 }, { 1, 2 }, { 0, 3 }, { 1, 3 }, { 2, 3 } };
            for (int i = 0; i < secondaries.Length; i++)
            {
                double mean = (primaries[pairs[i, 0]].GetValue(birthday, day) + primaries[pairs[i, 1]].GetValue(birthday, day)) / 2;
                Assert.Equal(mean, secondaries[i].GetValue(birthday, day), 9);
            }
        }
    }
}
