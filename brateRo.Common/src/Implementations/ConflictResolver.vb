' Settles conflicts by timestamp: the receiver may be overwritten only when the source's
' DateUpdated is strictly later, so equal times keep the receiver.
Imports brateRo.Common.Interfaces

Namespace Implementations
    Public Class ConflictResolver
        Implements IConflictResolver

        Public Sub New()
        End Sub

        Function CanUpdateReciever(ByVal sourceObject As ISyncObject, ByVal recieveObject As ISyncObject) As Boolean _
            Implements IConflictResolver.CanUpdateReciever
            Return (sourceObject.DateUpdated > recieveObject.DateUpdated)
        End Function
    End Class
End Namespace
