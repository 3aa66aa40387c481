using System;

namespace brateRo.Common.Interfaces
{
    public interface IPeriod
    {
        /// <summary>
        /// Start time of synchronization operation
        /// </summary>
        /// <example>
        /// 23:59:59.000
        /// </example>
        string StartTime { get; set; }

        /// <summary>
        /// End time of synchronization operation
        /// </summary>
        /// <example>
        /// 23:59:59.000
        /// </example>
        string EndTime { get; set; }

        /// <summary>
        /// Parsed form of StartTime, in the "HH:mm:ss.fff" shape shown in its example.
        /// </summary>
        DateTime PeriodStartTime { get; }

        DateTime PeriodEndTime { get; }
    }
}
