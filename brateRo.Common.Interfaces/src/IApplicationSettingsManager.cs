/*
 * Settings access for one sync application, initialized by app id. It adds typed getters for sync
 * direction, e-mail server and addresses, maximum attachment size and workflow nodes, a setter for
 * the last sync start date, and a way to derive the direction from a source and receiver manager
 * pair.
 */
using System;
using brateRo.Common.Interfaces.Data;

namespace brateRo.Common.Interfaces
{
    public interface IApplicationSettingsManager : ISettingsManager, IInitializableByAppId
    {
        void SetDateOfLastBeginSync(DateTime beginSyncDate);
        string GetSyncDirection();
        string GetEmailServerHostName();
        string GetEmailServerUserName();
        string GetEmailServerPassword();
        string GetEmailFrom();
        string GetEmailTo();
        int GetMaxAttachmentSize();
        string GetSyncDirectionFromManagers(ISyncManager sourceManager, ISyncManager recieverManager);
        IJiraWorkflowNodes[] GetJiraWorkflow();
    }
}
