/*
 * Stores a period as two clock-time strings and parses them into DateTime values on demand.
 */
namespace brateRo.Common.Sharp.Model
{
    using System;
    using Common.Interfaces;

    public class Period : IPeriod
    {
        public string StartTime { get; set; }
        public string EndTime { get; set; }

        public DateTime PeriodStartTime
        {
            get
            {
                DateTime start = DateTime.MinValue;
                // Parsing a time-only string fills in today's date. When the start is later than
                // the end, it is moved back one day, so 10:00 PM–2:00 AM spans yesterday 10 PM to
                // today 2 AM.
                if (DateTime.TryParse(StartTime, out start))
                {
                    if (start > PeriodEndTime)
                    {
                        start = start.AddDays(-1.0);
                    }

                    return start;
                }
                else
                {
                    return DateTime.MinValue;
                }
            }
        }

        public DateTime PeriodEndTime
        {
            get
            {
                DateTime end = DateTime.MinValue;
                if (DateTime.TryParse(EndTime, out end))
                {
                    return end;
                }
                else
                {
                    return DateTime.MinValue;
                }
            }
        }
    }
}
