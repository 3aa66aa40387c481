' Runs a sync between two ISyncManager sides, with the settings, log and key managers passed in.
' ProcessSync takes the internal manager, then the external one. ProcessSyncReturnConfilcts takes
' the receiver, then the source, accepts known SyncConflict entries and returns a conflict list.
Imports System.Collections.Generic
Imports brateRo.Common.Data
Namespace Interfaces
Public Interface ISyncProcess
    Sub ProcessSync(ByVal internalManager As ISyncManager, ByVal externalManager As ISyncManager, _
                    ByVal settingsManager As ISettingsManager, ByVal settingsAccess As ISettingsAccess, ByVal logManager As ILogManager, _
                    ByVal syncKeyManager As ISyncKeyManager)

    Function ProcessSyncReturnConfilcts(ByVal recieverManager As ISyncManager, ByVal sourceManager As ISyncManager, _
                    ByVal settingsManager As ISettingsManager, ByVal settingsAccess As ISettingsAccess, _
                    ByVal logManager As ILogManager, ByVal syncKeyManager As ISyncKeyManager, _
                    ByVal knownConflicts As List(Of SyncConflict)) As List(Of SyncConflict)

End Interface
End Namespace
