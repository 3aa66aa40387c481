' Writes messages with an action and a status, optionally with internal and external key values,
' and returns error entries as SyncLogs.
Imports brateRo.Common.Data
Namespace Interfaces
Public Interface ILogManager
    Sub WriteToLog(Message As String, SyncAction As String, Status As String, InternalPKValue As String, ExternalPKValue As String)

    Sub WriteMessageToLog(Message As String, SyncAction As String, Status As String)

    Function GetErrorList() As List(Of SyncLogs)
End Interface
End Namespace
