/*
 * Merges field values from a source sync object into a receiver by comparing when each field last
 * changed on each side. History for both objects comes from the internal or external sync manager,
 * chosen by origin. For every source field that has history, each mapping to the receiver's origin
 * gives a receiver field name. The converted source value is written there when the receiver has
 * no history for that field, or when its last change is at least six seconds older. Both times are
 * first shifted by their side's offset. The receiver is modified in place and returned.
 */
namespace brateRo.Common.Sharp
{
    using System;
    using System.Collections.Generic;
    using brateRo.Common.Interfaces;
    using brateRo.Common.Interfaces.Constants;
    using brateRo.Common.Interfaces.Data;
    using brateRo.Common.Sharp.Extensions;

    public class HistoryMerge : ISyncObjectMerge
    {
        private readonly IQACSyncManager _zalnetiaSyncManager;

        private readonly IRestJIRASyncManager _jiraSyncManager;

        private readonly INewMappingManager _mappingManager;

        private readonly INewConverter _converter;

        public HistoryMerge(IQACSyncManager zalnetiaSyncManager, IRestJIRASyncManager jiraSyncManager, INewMappingManager mappingManager, INewConverter converter)
        {
            _zalnetiaSyncManager = zalnetiaSyncManager;
            _jiraSyncManager = jiraSyncManager;
            _mappingManager = mappingManager;
            _converter = converter;
        }

        public ISyncObject MergeSyncObjects(ISyncObject receiverSyncObj, ISyncObject sourceSyncObj, TimeSpan recieverDiffTime, TimeSpan sourceDiffTime)
        {
            // 1. Get history
            List<IItemHistory> receiverObjHistory = GetObjHistory(receiverSyncObj);
            List<IItemHistory> sourceObjHistory = GetObjHistory(sourceSyncObj);

            // 2. Actual merge
            foreach (string key in sourceSyncObj.GetKeys())
            {
                // get last history record for current field name of the source
                IItemHistory hist = sourceObjHistory.GetLatestItemHistory(key);
                // Source fields with no history record are never copied.
                if (hist != null)
                {
                    // Subtracting the offset puts both sides on a common clock before they are
                    // compared. For example, a record at 10:00:10 with a 5 s offset counts as
                    // 10:00:05.
                    DateTimeOffset sourceDateTime = hist.DateCreated - sourceDiffTime;

                    string sourceObjValue = sourceSyncObj.GetFieldValue(key);

                    // on the mapping's end we can have mappings with same target field but with different names
                    foreach (IMapping targetField in _mappingManager.GetMappingsForTargetOrigin(key, receiverSyncObj.Origin))
                    {
                        // get field name of the receiver
                        string nameForOrigin = targetField.GetNameForOrigin(receiverSyncObj.Origin);

                        // get latest history record for field name of the receiver
                        IItemHistory receiverHist = receiverObjHistory.GetLatestItemHistory(nameForOrigin);

                        DateTimeOffset destinationDateTime = DateTimeOffset.MinValue;
                        if (receiverHist != null)
                        {
                            // compare dates, if the source had been changed later than destination - save the change
                            destinationDateTime = receiverHist.DateCreated - recieverDiffTime;
                        }

                        // A receiver change within six seconds of the source compares as equal and
                        // is kept, as is any later one. Only a clearly older receiver value is
                        // overwritten.
                        if (receiverHist == null || destinationDateTime.CompareToWithDelta(sourceDateTime) < 0)
                        {
                            string receiverObjValue = receiverSyncObj.GetFieldValue(nameForOrigin);

                            // re-map source value
                            string convertedValue = _converter.ConvertValue(receiverSyncObj.Origin, targetField, sourceObjValue, receiverObjValue);

                            // and update receiver
                            receiverSyncObj.SetFieldValue(nameForOrigin, convertedValue);
                        }
                    }
                }
            }

            return receiverSyncObj;
        }

        private List<IItemHistory> GetObjHistory(ISyncObject syncObj)
        {
            switch (syncObj.Origin)
            {
                case SyncObjectOrigin.Internal:
                    return _zalnetiaSyncManager.GetItemHistory(syncObj.SyncObjectId);

                case SyncObjectOrigin.External:
                    return _jiraSyncManager.GetItemHistory(syncObj.SyncObjectId);

                default:
                    // Origins other than Internal and External have no history source.
                    throw new ArgumentOutOfRangeException();
            }
        }
    }
}
