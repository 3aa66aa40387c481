' Supplies LINQ to SQL contexts over a SQL Server Compact log database and runs sync-log reads and
' writes through them. LogDBAccess returns a fresh LogDB on each call and can verify and repair
' the file first, while its shared GetLogAccess caches one LogDB for the whole process.
' NewLogAccess works with any ILogDBProvider: each operation opens its own context in a Using
' block and runs inside ActionWithEventWaitHandle with the Read release type. Query results are
' materialized with ToList before the context is disposed.
Imports brateRo.Common.Data
Imports System.Data.Linq.SqlClient
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Interfaces.Data
Imports System.Linq
Imports System.Linq.Expressions
Namespace Managers


Public Class LogDBAccess
    Implements ILogDBProvider

    ''' <summary>
    ''' Used only for Verify and Repair. The constructor sets its LocalConnectionString so that both
    ''' act on the same file the LogDB contexts open.
    ''' </summary>
    Private ReadOnly m_sqlCeEngine As System.Data.SqlServerCe.SqlCeEngine
    Private ReadOnly m_connectionString As String

    ''' <summary>
    ''' Shared by all instances; holds the LogDB cached by GetLogAccess until a reread replaces it.
    ''' </summary>
    Private Shared m_objLogDB As LogDB

    Sub New(ByVal sqlCeEngine As System.Data.SqlServerCe.SqlCeEngine, ByVal connectionString As String)
        m_sqlCeEngine = sqlCeEngine
        m_connectionString = connectionString

        m_sqlCeEngine.LocalConnectionString = m_connectionString
    End Sub

    ''' <summary>
    ''' Verification runs only when needsReread is True; otherwise a new context is returned
    ''' unchecked. A failed repair surfaces as a plain Exception carrying only the SqlCe message.
    ''' Every branch returns a new LogDB, which the caller must dispose.
    ''' </summary>
    Public Function GetLogDB(ByVal needsReread As Boolean) As LogDB Implements ILogDBProvider.GetLogDB
        If needsReread Then
            If Not m_sqlCeEngine.Verify() Then
                Try
                    m_sqlCeEngine.Repair(Nothing, System.Data.SqlServerCe.RepairOption.RecoverCorruptedRows)
                    Return New LogDB(m_connectionString)
                Catch ex As System.Data.SqlServerCe.SqlCeException
                    Throw New System.Exception(ex.Message)
                End Try
            Else
                Return New LogDB(m_connectionString)
            End If
        Else
            Return New LogDB(m_connectionString)
        End If
    End Function

    Public Function GetLogDB() As LogDB Implements ILogDBProvider.GetLogDB
        Return GetLogDB(False)
    End Function

    ''' <summary>
    ''' Unlike GetLogDB, this returns one cached context. The first call, or any call with
    ''' rereadFile True, builds a new engine, verifies and if needed repairs the file, then stores a
    ''' new LogDB; later calls return the stored instance.
    ''' </summary>
    Public Shared Function GetLogAccess(ByVal ConnectionString As String, Optional ByVal rereadFile As Boolean = False) As LogDB
        Dim blnResult As Boolean = False
        Dim strMessage As String = String.Empty
        If m_objLogDB Is Nothing Or rereadFile Then
            Dim sqlCEEng As New System.Data.SqlServerCe.SqlCeEngine(ConnectionString)
            Dim strLogFilePath As String

            If Not sqlCEEng.Verify Then 'Check if db is corrupted (returns false if is, returns true or exception if not (maybe))

                'if yes try to repair db (recovering corrupted rows)
                'if unable to repair log about this and throw exception

                Try
                    sqlCEEng.Repair(Nothing, System.Data.SqlServerCe.RepairOption.RecoverCorruptedRows)
                    blnResult = True
                Catch ex As System.Data.SqlServerCe.SqlCeException
                    blnResult = False
                    strMessage = ex.Message
                    ' The repair error is appended to a log file derived from the connection
                    ' string before the exception below is thrown, so the failure is recorded even
                    ' if the caller ignores it.
                    strLogFilePath = brateRo.Common.Utils.Utils.GetLogFilePathByConnectionString(ConnectionString)
                    brateRo.Common.Utils.Utils.WriteToDbLogFile(strLogFilePath, My.Resources.RepairErrorStringForLog & ex.Message)
                End Try

                If blnResult Then
                    m_objLogDB = New LogDB(ConnectionString)
                Else
                    ' The cached LogDB is left unchanged when repair fails, so an earlier instance
                    ' stays in place.
                    Throw New Exception(strMessage)
                End If
            Else
                m_objLogDB = New LogDB(ConnectionString)
            End If
        End If
        Return m_objLogDB
    End Function

End Class

''' <summary>
''' Holds no context of its own: every method asks the provider for a new LogDB, so no tracked
''' entities carry over between calls.
''' </summary>
Public Class NewLogAccess
    Implements ILogAccess

    Private ReadOnly m_logDBProvider As ILogDBProvider

    Sub New(ByVal logDBProvider As ILogDBProvider)
        m_logDBProvider = logDBProvider
    End Sub

    Public Sub InsertRecord(ByVal syncLog As Interfaces.Data.ISyncLogs) Implements ILogAccess.InsertRecord
        Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.Read, _
                Sub()
                    Using objLogDB = m_logDBProvider.GetLogDB
                        objLogDB.SyncLogs.InsertOnSubmit(syncLog)
                        objLogDB.SubmitChanges()
                    End Using
                End Sub)
    End Sub

    Public Sub DeleteFromStart(ByVal recordsCount As Int32) Implements ILogAccess.DeleteFromStart
        Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.Read, _
                Sub()
                    Using objLogDB = m_logDBProvider.GetLogDB
                        ' Takes the oldest rows first by ascending SyncLogId. For example, with
                        ' ids 5 to 14 and recordsCount 3, ids 5, 6 and 7 are deleted; a count of 0
                        ' or an empty table yields no rows.
                        Dim objSyncLogs = From objItem In objLogDB.SyncLogs
                                                Order By objItem.SyncLogId Ascending
                                                Take recordsCount
                        ' Count runs the query once and the loop runs it again; SubmitChanges is
                        ' skipped when nothing matched.
                        If objSyncLogs.Count > 0 Then
                            For Each objSyncLog As SyncLogs In objSyncLogs
                                objLogDB.SyncLogs.DeleteOnSubmit(objSyncLog)
                            Next
                            objLogDB.SubmitChanges()
                        End If
                    End Using
                End Sub)
    End Sub

    Public Function GetRecordsCount() As Integer Implements ILogAccess.GetRecordsCount
        ' This is assigned inside the lambda, so the returned value relies on
        ' ActionWithEventWaitHandle having run the action before it returns.
        Dim intResult As Integer
        Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.Read, _
            Sub()
                Using objLogDB = m_logDBProvider.GetLogDB
                    intResult = objLogDB.SyncLogs.Count
                End Using
            End Sub)
        Return intResult
    End Function

    Public Function GetSyncLog(ByVal applicationId As Integer) As IEnumerable(Of ISyncLogsForRead) Implements ILogAccess.GetSyncLog
        Dim lstResultSyncLogs As IEnumerable(Of ISyncLogsForRead) = Nothing

        Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.Read, _
           Sub()
               Using objLogDB = m_logDBProvider.GetLogDB
                   Dim objFrom = objLogDB.SyncLogsForReads
                   Dim objWhere =
                   objFrom.Where(
                       Function(ByVal objSyncLog As SyncLogsForRead) _
                           objSyncLog.SyncApplicationId = applicationId)
                   ' The Select is an identity projection. Ordering by SyncLogId and calling
                   ' ToList fixes the rows in id order while the context is still open.
                   lstResultSyncLogs = objWhere.Select(Function(ByVal objSyncLog As SyncLogsForRead) objSyncLog) _
                                   .OrderBy(Function(ByVal objSyncLog As SyncLogsForRead) objSyncLog.SyncLogId) _
                                   .ToList()
               End Using
           End Sub)
        Return lstResultSyncLogs
    End Function

    Public Function GetSyncLogs() As IEnumerable(Of ISyncLogsForRead) Implements ILogAccess.GetSyncLogs
        Dim lstResultSyncLogs As IEnumerable(Of ISyncLogsForRead) = Nothing
        Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.Read, _
           Sub()
               Using objLogDB = m_logDBProvider.GetLogDB
                   lstResultSyncLogs = objLogDB.SyncLogsForReads _
                                   .OrderBy(Function(ByVal objSyncLog As SyncLogsForRead) objSyncLog.SyncLogId) _
                                   .ToList()
               End Using
           End Sub)
        Return lstResultSyncLogs
    End Function

    ''' <summary>
    ''' The outer Using opens and disposes a plain context. GetLogDB(True) is called for its
    ''' verify-and-repair step, and the LogDB it returns is not kept.
    ''' </summary>
    Public Sub RereadDatabase() Implements ILogAccess.RereadDatabase
        Utils.Utils.UtilsInstance.ActionWithEventWaitHandle(Interfaces.Constants.WaitReleaseType.Read, _
           Sub()
               Using m_logDBProvider.GetLogDB
                   m_logDBProvider.GetLogDB(True)
               End Using
           End Sub)
    End Sub
End Class

End Namespace
