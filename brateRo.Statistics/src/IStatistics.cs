using System;

namespace brateRo.Statistics
{
    /// <summary>
    /// Provides the ability to collect usage statistics and send it.
    /// </summary>
    public interface IStatistics : IHResultHolder
    {
        /// <summary>
        /// Initializes all statistics for further use.
        /// Must be called before using Statistics functions, as well as setting 
        /// the targetUrl and productId
        /// </summary>
        bool InitStatistics(string targetUrl, string productId);

        /// <summary>
        /// Registers the counter, which can be incremented.
        /// </summary>        
        bool RegisterCounter(Guid key, string name);

        /// <summary>
        /// Increments the counter, which was created by RegisterCounter.
        /// </summary>
        /// <param name="key">Should be the same as used in RegisterCounter.
        /// </param>        
        bool IncCounter(Guid key, uint count);

        /// <summary>
        /// Sends statistics in to the target server. It must follow the 
        /// RegisterCounter and IncCounter.
        /// </summary>
        /// <returns>true if sent successfully</returns>
        bool SendCounterInfo();

        /// <summary>
        /// Enables or disables the counters.
        /// </summary>
        /// <param name="enable">true to allow counters to send info to
        /// the server, false to prevent from this.</param>
        bool EnableCounters(bool enable);


        /// <summary>
        /// These counters are exposed read-only, so callers use the instances the implementation
        /// supplies and cannot replace them. Per the InitStatistics contract, they should be used
        /// only after InitStatistics has been called with the target URL and product id. Whether
        /// their values reach the server depends on EnableCounters and on a later call to
        /// SendCounterInfo.
        /// </summary>
        Counter StartSyncCounter { get; }
        Counter SuccessfulSyncCounter { get; }
        Counter SaasSyncCounter { get; }
        Counter ToInternalCounter { get; }
        Counter ToExternalCounter { get; }
        Counter ToBothCounter { get; }
    }
}
