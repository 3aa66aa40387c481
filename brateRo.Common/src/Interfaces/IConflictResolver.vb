' Yes/no check on two ISyncObject values, the source object first, then the receiving one.
Namespace Interfaces
Public Interface IConflictResolver
    Function CanUpdateReciever(sourceObject As ISyncObject, recieveObject As ISyncObject) As Boolean
End Interface
End Namespace
