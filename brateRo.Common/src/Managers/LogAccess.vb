' Reads and writes sync log rows through a LogDB data context built from a connection string. Each
' member does its database work inside Utils.UtilsInstance.ActionWithEventWaitHandle, with the Log
' wait type and the one handle field. Construction, inserts, deletes, counts, reads and reopening
' therefore all pass through the same waiting call. Values produced inside the callbacks are
' copied to locals and returned after the call, which relies on the callback having run by the
' time that call returns.
Imports System.Threading
Imports brateRo.Common.Data
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Utils

Namespace Managers
    Public Class LogAccess
        Implements ILogAccess

        Public Sub New()
            ' Builds the path from the folder of the executing assembly and the data source of the
            ' LogDB connection string: for an assembly in C:\app\bin and Data Source=log.db the
            ' result is Data Source=C:\app\bin\log.db, while an absolute data source is kept as is
            ' by Path.Combine.
            MyClass.New("Data Source=" + IO.Path.Combine(IO.Path.GetDirectoryName(Uri.UnescapeDataString(New Uri(System.Reflection.Assembly.GetExecutingAssembly().CodeBase).AbsolutePath)), System.Configuration.ConfigurationManager.ConnectionStrings("LogDB").ConnectionString.Replace("Data Source=", "")))
        End Sub

        Public Sub New(ByVal connectionString As String)
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Log, m_objWaitForLogRelease,
                Sub()
                    _connectionString = connectionString
                    ' The context is created with False here; RereadDatabase creates it again with
                    ' True.
                    m_objLogAccess = LogDBAccess.GetLogAccess(_connectionString, False)
                End Sub)
        End Sub

#Region "ILogAccess Members"

        Public Sub InsertRecord(ByVal syncLog As SyncLogs) Implements ILogAccess.InsertRecord
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Log, m_objWaitForLogRelease,
                Sub()
                    m_objLogAccess.SyncLogs.InsertOnSubmit(syncLog)
                    ' Each insert is submitted on its own, so the row is stored before the next
                    ' log call.
                    m_objLogAccess.SubmitChanges()
                End Sub)
        End Sub

#Region "Delete record functions"

        Public Sub DeleteFromStart(ByVal recordsCount As Integer) Implements ILogAccess.DeleteFromStart
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Log, m_objWaitForLogRelease,
                Sub()
                    'query to get first records from db
                    Dim objLastSyncLogsToDelete As IQueryable(Of SyncLogs) = (From objSyncLogs As SyncLogs In m_objLogAccess.SyncLogs Order By objSyncLogs.SyncLogId Take recordsCount)
                    'delete records from db
                    If objLastSyncLogsToDelete.Count > 0 Then
                        ' Records are taken in ascending SyncLogId order, so the oldest entries go
                        ' first; a count of zero or an empty table deletes nothing and skips
                        ' SubmitChanges.
                        For Each objSyncLogs As SyncLogs In objLastSyncLogsToDelete
                            m_objLogAccess.SyncLogs.DeleteOnSubmit(objSyncLogs)
                        Next

                        m_objLogAccess.SubmitChanges()
                    End If
                End Sub)
        End Sub

#End Region

        Public Function GetRecordsCount() As Integer Implements ILogAccess.GetRecordsCount
            Dim intCount As Integer

            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Log, m_objWaitForLogRelease,
                Sub()
                    ' Counts every row across all applications, not those of one application.
                    intCount = m_objLogAccess.SyncLogs.Count
                End Sub)

            Return intCount
        End Function

        Public Function GetSyncLog(ByVal applicationId As Integer) As IEnumerable(Of SyncLogsForRead) Implements ILogAccess.GetSyncLog
            Dim objSyncLogs As IEnumerable(Of SyncLogsForRead) = Nothing

            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Log, m_objWaitForLogRelease,
                Sub()
                    ' The query is executed by ToList before
                    ' ActionWithEventWaitHandle returns.
                    objSyncLogs = (From objSyncLog As SyncLogsForRead In m_objLogAccess.SyncLogsForReads Where objSyncLog.SyncApplicationId = applicationId Select objSyncLog Order By objSyncLog.SyncLogId).ToList
                End Sub)

            Return objSyncLogs
        End Function

        Public Function GetSyncLogs() As IEnumerable(Of SyncLogsForRead) Implements ILogAccess.GetSyncLogs
            Dim objSyncLogs As IEnumerable(Of SyncLogsForRead) = Nothing

            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Log, m_objWaitForLogRelease,
                Sub()
                    ' The rows are read at ToList, here as well.
                    objSyncLogs = (From objSyncLog As SyncLogsForRead In m_objLogAccess.SyncLogsForReads Select objSyncLog Order By objSyncLog.SyncLogId).ToList
                End Sub)

            Return objSyncLogs
        End Function

        Public Sub RereadDatabase() Implements ILogAccess.RereadDatabase
            Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(WaitReleaseType.Log, m_objWaitForLogRelease,
                Sub()
                    ' Replaces the shared context, so later calls from every member use the new
                    ' one built from the saved connection string.
                    m_objLogAccess = LogDBAccess.GetLogAccess(_connectionString, True)
                End Sub)
        End Sub
#End Region

        ''' <summary>
        ''' Starts as Nothing and is handed to every ActionWithEventWaitHandle call.
        ''' </summary>
        Private m_objWaitForLogRelease As EventWaitHandle = Nothing
        Private m_objLogAccess As LogDB
        ''' <summary>
        ''' Kept after construction so that RereadDatabase can build a new context.
        ''' </summary>
        Private _connectionString As String = Nothing
    End Class
End Namespace
