/*
 * Checks that WeekDayNameProvider rejects null, a wrong count, or a null entry, and maps DayOfWeek
 * to names starting from Sunday.
 */
using System;
using SelvoTro.BiorhythmControls.Core;
using Xunit;

namespace SelvoTro.BiorhythmControls.Tests
{
    public class WeekDayNameProviderTests
    {
        [Fact]
        public void RefusesAnythingButSevenNamesAndStartsOnSunday()
        {
            Assert.Throws<ArgumentNullException>(() => new WeekDayNameProvider(null));
            // A wrong count and a null entry both throw exactly ArgumentException, not the
            // null-argument subtype.
            Assert.Throws<ArgumentException>(() => new WeekDayNameProvider(new string[6]));
            Assert.Throws<ArgumentException>(() => new WeekDayNameProvider(new[] { "Su", "Mo", "Tu", null, "Th", "Fr", "Sa" }));

            var provider = new WeekDayNameProvider(new[] { "Su", "Mo", "Tu", "We", "Th", "Fr", "Sa" });
            // Index 0 is DayOfWeek.Sunday and index 6 is Saturday.
            Assert.Equal("Su", provider.GetWeekDayName(DayOfWeek.Sunday));
            Assert.Equal("Sa", provider.GetWeekDayName(DayOfWeek.Saturday));
        }
    }
}
