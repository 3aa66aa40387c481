' Turns one ISyncObject into another for a given direction string; both members return the
' resulting ISyncObject and take a preferable object, which is optional only in the logging
' variant. The logging variant also takes the ISyncManager that creates the object, an
' ILogManager, and the external and internal primary-key values as strings.
Namespace Interfaces
Public Interface IConverter
    'Convert record data
    Function Convert(ByVal toSyncManager As ISyncManager, ByVal fromObject As ISyncObject, _
                     ByVal direction As String, ByVal preferableObject As ISyncObject) As ISyncObject

    Function ConvertToObjectWithLog(ByVal sourceObject As ISyncObject, ByVal direction As String,
                                    creatingObjSyncManager As ISyncManager,
                                    logManager As ILogManager, ByVal strExternalPKValue As String, _
                                    ByVal strInternalPKValue As String, Optional ByVal preferableObject As ISyncObject = Nothing) As ISyncObject
End Interface
End Namespace
