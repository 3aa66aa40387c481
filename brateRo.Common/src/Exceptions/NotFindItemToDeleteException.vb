' Exception type that carries only a message and an inner exception, both passed straight to the
' base Exception.
Imports System
Namespace Exceptions
    Public Class NotFindItemToDeleteException
        Inherits Exception

        Public Sub New(ByVal Message As String, ByVal InnerException As Exception)
            MyBase.New(Message, InnerException)
        End Sub
    End Class
End Namespace
