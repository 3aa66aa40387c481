Imports brateRo.Common.Data
Imports brateRo.Common.Implementations
Imports brateRo.Common.Interfaces

''' <summary>
''' Gives the sync process of a direction, from the processes of the current scope. Any value other
''' than the three direction constants yields Nothing, as Factory.GetSyncProcess did.
''' </summary>
Public Class SyncProcessSelector
    Private ReadOnly m_syncToInternal As SyncToInternal
    Private ReadOnly m_syncToExternal As SyncToExternal
    Private ReadOnly m_syncToBoth As SyncToBoth

    Sub New(syncToInternal As SyncToInternal, syncToExternal As SyncToExternal, syncToBoth As SyncToBoth)
        m_syncToInternal = syncToInternal
        m_syncToExternal = syncToExternal
        m_syncToBoth = syncToBoth
    End Sub

    Public Function GetSyncProcess(ByVal syncDirection As String) As ISyncProcess
        Select Case syncDirection
            Case SyncDirections.ToInternal
                Return m_syncToInternal
            Case SyncDirections.ToExternal
                Return m_syncToExternal
            Case SyncDirections.ToBoth
                Return m_syncToBoth
        End Select

        Return Nothing
    End Function
End Class
