' Carries the outcome for one synced key: the key involved, a merged flag and the direction as
' text.
Imports brateRo.Common.Interfaces.Data

Namespace Data
    Public Class SyncUpdatedInfo
        Implements ISyncUpdatedInfo

        Public Property SyncKey As Interfaces.Data.ISyncKeys Implements Interfaces.Data.ISyncUpdatedInfo.SyncKey

        Public Property WasMerged As Boolean Implements Interfaces.Data.ISyncUpdatedInfo.WasMerged

        Public Property Direction As String Implements Interfaces.Data.ISyncUpdatedInfo.Direction
    End Class
End Namespace
