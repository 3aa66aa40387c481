/*
 * Compares DateTimeOffset or DateTime values, treating any two less than six seconds apart as
 * equal and otherwise ordering them normally.
 */
namespace brateRo.Common.Sharp.Extensions
{
    using System;

    public static class CompareWithDeltaExtensions
    {
        private const double DeltaSeconds = 6.0;

        public static int CompareToWithDelta(this DateTimeOffset first, DateTimeOffset second)
        {
            TimeSpan delta = first - second;
            // The test is strictly less-than: a gap of 5.9 s returns 0, while a gap of exactly 6 s
            // falls through to CompareTo.
            if ((Math.Abs(delta.TotalSeconds) < DeltaSeconds))
            {
                return 0;
            }
            
            return first.CompareTo(second);
        }

        public static int CompareToWithDelta(this DateTime first, DateTime second)
        {
            TimeSpan delta = first - second;
            if ((Math.Abs(delta.TotalSeconds) < DeltaSeconds))
            {
                return 0;
            }

            return first.CompareTo(second);
        }
    }
}
