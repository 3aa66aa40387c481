/*
 * Merges a source object into a receiver object, given a TimeSpan time difference for each side.
 */
using System;
using brateRo.Common.Interfaces.Constants;

namespace brateRo.Common.Interfaces
{
    public interface ISyncObjectMerge
    {
        ISyncObject MergeSyncObjects(ISyncObject receiverSyncObj, ISyncObject sourceSyncObj, TimeSpan recieverDiffTime, TimeSpan sourceDiffTime);
    }
}
