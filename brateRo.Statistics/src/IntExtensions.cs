/*
 * Converts int to uint and throws OverflowException for negative values.
 */
using System;

namespace brateRo.Statistics
{
    public static class IntExtensions
    {
        public static uint ToUInt(this int intValue)
        {
            return Convert.ToUInt32(intValue);
        }
    }
}
