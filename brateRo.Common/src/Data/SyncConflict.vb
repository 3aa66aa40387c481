' Holds one sync conflict as plain settable data: its key, whether it was resolved, and a
' free-text direction.
Imports brateRo.Common.Interfaces.Data

Namespace Data
Public Class SyncConflict
    Implements ISyncConflict

    Public Property SyncKey As ISyncKeys Implements ISyncConflict.SyncKey
    Public Property WasResolved As Boolean Implements ISyncConflict.WasResolved
    Public Property Direction As String Implements ISyncConflict.Direction
End Class
End Namespace
