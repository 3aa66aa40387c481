Imports brateRo.Common.Data
Imports brateRo.Common.Interfaces

Namespace Managers

''' <summary>
''' Hands out the SettingsDB context over a SQL Server Compact file. Unlike LogDBAccess it keeps
''' one context, because the settings classes queue a change on it and submit it through later
''' GetSettingsDB calls; a reread checks the file, repairs it when needed and starts a new context.
''' </summary>
Public Class SettingsDBAccess
    Implements ISettingsDBProvider

    Private ReadOnly m_sqlCeEngine As System.Data.SqlServerCe.SqlCeEngine
    Private ReadOnly m_connectionString As String

    Private m_objSettingsDB As SettingsDB

    Sub New(ByVal sqlCeEngine As System.Data.SqlServerCe.SqlCeEngine, ByVal connectionString As String)
        m_sqlCeEngine = sqlCeEngine
        m_connectionString = connectionString
    End Sub

    Public Function GetSettingsDB(ByVal needsReread As Boolean) As SettingsDB Implements ISettingsDBProvider.GetSettingsDB
        If needsReread Then
            ' The engine is shared with LogDBAccess, which set it to the log file; it points at
            ' the settings file only for this check.
            Dim strLogConnectionString As String = m_sqlCeEngine.LocalConnectionString
            m_sqlCeEngine.LocalConnectionString = m_connectionString
            Try
                If Not m_sqlCeEngine.Verify() Then
                    m_sqlCeEngine.Repair(Nothing, System.Data.SqlServerCe.RepairOption.RecoverCorruptedRows)
                End If
            Catch ex As System.Data.SqlServerCe.SqlCeException
                Throw New System.Exception(ex.Message)
            Finally
                m_sqlCeEngine.LocalConnectionString = strLogConnectionString
            End Try
            m_objSettingsDB = New SettingsDB(m_connectionString)
        ElseIf m_objSettingsDB Is Nothing Then
            m_objSettingsDB = New SettingsDB(m_connectionString)
        End If
        Return m_objSettingsDB
    End Function

    Public Function GetSettingsDB() As SettingsDB Implements ISettingsDBProvider.GetSettingsDB
        Return GetSettingsDB(False)
    End Function

End Class

End Namespace
