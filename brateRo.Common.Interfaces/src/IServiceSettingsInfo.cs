using System.Collections.Generic;

namespace brateRo.Common.Interfaces
{
    public interface IServiceSettingsInfo
    {
        /// <summary>
        /// Provides possibility for operator to define time periods, when
        /// synchronization should be disabled. In such case
        /// such structure, which is defined globally, allows to
        /// make it more granular.
        /// </summary>
        IEnumerable<IPeriod> Times { get; set; }

        /// <summary>
        /// Determines time interval between synchronization operations
        /// </summary>
        /// <example>
        /// Sync operations will be executed at the very beginning of each time interval:
        /// 
        /// ---------------------^--------------------^--------------
        ///          Time Interval 1     Time Interval 2
        /// 
        /// </example>
        string Interval { get; set; }

        /// <summary>
        /// Provides possibility to use proxy in case, when
        /// connectors developed for mentioned products
        /// do not provide proxy implementation. In other 
        /// case Global Proxy should be ignored.
        /// </summary>
        IProxySettings GlobalProxySettings { get; set; }
    }
}
