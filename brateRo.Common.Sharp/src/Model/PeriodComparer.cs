/*
 * Orders periods by their parsed start time alone; end times never affect the order.
 */
namespace brateRo.Common.Sharp.Model
{
    using System.Collections.Generic;
    using Common.Interfaces;

    public class PeriodComparer : IComparer<IPeriod>
    {
        public int Compare(IPeriod period1, IPeriod period2)
        {
            return period1.PeriodStartTime.CompareTo(period2.PeriodStartTime);
        }
    }
}
