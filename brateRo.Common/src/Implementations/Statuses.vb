' String codes for the status of a log entry; Converter writes Failure when a conversion throws.
Namespace Implementations
    Public NotInheritable Class Statuses
        Public Const Success As String = "Success"
        Public Const Failure As String = "Failure"
        Public Const Information As String = "Information"
        Public Const ErrorState As String = "Error"
    End Class
End Namespace
