' Contract for supplying a LogDB, through an overload with or without a Boolean argument.
Imports brateRo.Common.Data

Namespace Interfaces
    Public Interface ILogDBProvider
        Function GetLogDB(needsReread As Boolean) As LogDB
        Function GetLogDB() As LogDB
    End Interface
End Namespace
