/*
 * Maps each DayOfWeek to a name supplied by the caller. The names are checked once in the
 * constructor, so later lookups never index out of range.
 */
using System;

namespace SelvoTro.BiorhythmControls.Core
{
    public class WeekDayNameProvider
    {
        private readonly string[] weekDaysNames;

        public WeekDayNameProvider(string[] weekDaysNames)
        {
            if (weekDaysNames == null) throw new ArgumentNullException("weekDaysNames");

            // Requires exactly seven names, indexed Sunday first to match DayOfWeek's order of
            // Sunday = 0 through Saturday = 6.
            bool invalidLength = weekDaysNames.Length != 7;
            if (invalidLength)
                throw new ArgumentException(string.Format("Invalid array length. Expected 7 strings, one for each day in the week. Received: {0}.", weekDaysNames.Length), "weekDaysNames");

            for (int i = 0; i < weekDaysNames.Length; i++)
            {
                if (weekDaysNames[i] == null)
                    throw new ArgumentException(string.Format("Invalid value at index {0}. All the values in the array should be different from null.", i), "weekDaysNames");
            }

            // The array itself is stored, not copied, so any later changes the caller makes to it
            // show up in lookups.
            this.weekDaysNames = weekDaysNames;
        }

        public string GetWeekDayName(DayOfWeek dayOfWeek)
        {
            switch (dayOfWeek)
            {
                case DayOfWeek.Sunday: return weekDaysNames[0];
                case DayOfWeek.Monday: return weekDaysNames[1];
                case DayOfWeek.Tuesday: return weekDaysNames[2];
                case DayOfWeek.Wednesday: return weekDaysNames[3];
                case DayOfWeek.Thursday: return weekDaysNames[4];
                case DayOfWeek.Friday: return weekDaysNames[5];
                case DayOfWeek.Saturday: return weekDaysNames[6];
                // An undefined DayOfWeek value, such as (DayOfWeek)7, returns an empty string
                // instead of throwing.
                default: return string.Empty;
            }
        }
    }
}
