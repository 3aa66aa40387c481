/*
 * Holds the schedule periods, an interval string and the global proxy settings.
 */
namespace brateRo.Common.Sharp.Model
{
    using System.Collections.Generic;
    using System.Linq;
    using Common.Interfaces;

    public class ServiceSettingsInfo : IServiceSettingsInfo
    {
        private IEnumerable<IPeriod> _times;

        public IEnumerable<IPeriod> Times
        {
            get
            {
                return _times;
            }
            set 
            {
                // Sorting is lazy, so OrderBy reruns each time Times is enumerated. Assigning null
                // throws here.
                _times = value.OrderBy(p => p, new PeriodComparer());
            }
        }

        public string Interval { get; set; }

        public IProxySettings GlobalProxySettings { get; set; }
    }
}
