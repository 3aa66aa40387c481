/*
 * Writes log entries with an action and a status, either with or without the item's internal and
 * external keys, and returns the collected error entries.
 */
using System.Collections.Generic;
using brateRo.Common.Interfaces.Data;

namespace brateRo.Common.Interfaces
{
    public interface ILogManager
    {
        void WriteToLog(string message, string syncAction, string status, string internalPKValue, string externalPKValue);
        void WriteMessageToLog(string message, string syncAction, string status);
        List<ISyncLogs> GetErrorList();
    }
}
