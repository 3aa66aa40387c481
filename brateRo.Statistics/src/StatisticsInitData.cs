/*
 * Carries six GUID and name pairs, one per counter, which the full Statistics constructor reads to
 * build and register each Counter. The values are not checked before they reach the native call.
 */
using System;

namespace brateRo.Statistics
{
    public class StatisticsInitData
    {
        public Guid StartSyncCounterGuid { get; set; }

        public string StartSyncCounterName { get; set; }

        public Guid SuccessfullSyncCounterGuid { get; set; }

        public string SuccessfullSyncCounterName { get; set; }

        public Guid SaasSyncCounterGuid { get; set; }

        public string SaasSyncCounterName { get; set; }

        public Guid ToInternalCounterGuid { get; set; }

        public string ToInternalCounterName { get; set; }

        public Guid ToExternalCounterGuid { get; set; }

        public string ToExternalCounterName { get; set; }

        public Guid ToBothCounterGuid { get; set; }

        public string ToBothCounterName { get; set; }
    }
}
