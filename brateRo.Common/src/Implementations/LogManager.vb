' Writes sync log rows through the log access and keeps the failed entries in memory for the
' lifetime of the instance. Each row takes its application id and sync direction from the settings
' manager, so that manager must be initialized before the first write.
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Interfaces.Data

Namespace Implementations
    Public Class LogManager
        Implements ILogManager

        Private ReadOnly m_objSettingsManager As IApplicationSettingsManager
        Private ReadOnly m_logAccess As ILogAccess
        ''' <summary>
        ''' Holds only rows whose Status is exactly Failure; GetErrorList hands out this same list,
        ''' so callers see later additions.
        ''' </summary>
        Private m_lstErrorLogs As List(Of ISyncLogs)

        Public Sub New(ByVal settingsManager As IApplicationSettingsManager, ByVal logAccess As ILogAccess)
            m_objSettingsManager = settingsManager
            m_logAccess = logAccess

            m_lstErrorLogs = New List(Of ISyncLogs)
        End Sub

        Public Sub WriteToLog(ByVal Message As String, ByVal SyncAction As String, ByVal Status As String, ByVal InternalPKValue As String, ByVal ExternalPKValue As String) Implements ILogManager.WriteToLog
            Dim objSyncLog As New Data.SyncLogs
            objSyncLog.SyncApplicationId = m_objSettingsManager.ApplicationId
            objSyncLog.InternalPKValue = InternalPKValue
            objSyncLog.ExternalPKValue = ExternalPKValue
            objSyncLog.Status = Status
            objSyncLog.Message = Message
            objSyncLog.SyncAction = SyncAction
            objSyncLog.SyncDirection = m_objSettingsManager.GetSyncDirection

            ' The row is inserted before it is added to the error list, so a row whose insert
            ' throws is never listed.
            m_logAccess.InsertRecord(objSyncLog)
            AddLogToErrorList(objSyncLog)
        End Sub

        Public Sub WriteMessageToLog(ByVal Message As String, ByVal SyncAction As String, ByVal Status As String) Implements ILogManager.WriteMessageToLog
            ' Empty strings, not Nothing, fill both key values for messages not tied to a record.
            WriteToLog(Message, SyncAction, Status, String.Empty, String.Empty)
        End Sub

        Public Function GetErrorList() As List(Of ISyncLogs) Implements ILogManager.GetErrorList
            Return m_lstErrorLogs
        End Function

        Private Sub AddLogToErrorList(ByVal objSyncLog As Data.SyncLogs)
            If objSyncLog.Status = "Failure" Then m_lstErrorLogs.Add(objSyncLog)
        End Sub

    End Class
End Namespace
