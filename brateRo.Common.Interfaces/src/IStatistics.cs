using System;

namespace brateRo.Common.Interfaces
{
    public interface IStatistics : IHResultHolder
    {
        /// <summary>
        /// Must succeed before counters are registered or sent.
        /// </summary>
        bool InitStatistics(string targetUrl, string productId);

        /// <summary>
        /// The key is what IncCounter(Guid, uint) later uses to find this counter.
        /// </summary>
        bool RegisterCounter(Guid key, string name);

        /// <summary>
        /// Increments counter, which is identified by key
        /// </summary>
        /// <param name="key">Counter identifier</param>
        /// <param name="count">Amount of new actions</param>
        /// <returns>Showing, if counter was incresad successfully.</returns>
        bool IncCounter(Guid key, uint count);

        bool SendCounterInfo();

        /// <summary>
        /// Passing false turns counting off without unregistering counters.
        /// </summary>
        bool EnableCounters(bool enable);

        ICounter StartSyncCounter { get; }
        ICounter SuccessfulSyncCounter { get; }
        ICounter SaasSyncCounter { get; }
        ICounter ToInternalCounter { get; }
        ICounter ToExternalCounter { get; }
        ICounter ToBothCounter { get; }
    }
}
