' Holds the string codes that name a sync direction and turns a code into a display label; Factory
' uses the same codes to pick a sync process, and Converter uses them to pick a conversion branch.
Namespace Data
    Public NotInheritable Class SyncDirections
        Public Const ToInternal As String = "ToInternal"
        Public Const ToExternal As String = "ToExternal"
        Public Const ToBoth As String = "Both"
        Public Const Unknown As String = "Unknown"

        Public Shared Function Text(ByVal name As String) As String
            Dim result As String
            Select Case name
                Case ToInternal
                    result = "JIRA -> ALM\QAComplete"
                Case ToExternal
                    result = "ALM\QAComplete -> JIRA"
                Case ToBoth
                    result = ToBoth
                ' Any other code, including Nothing, gives the Unknown code.
                Case Else
                    result = Unknown
            End Select
            Return result
        End Function
    End Class
End Namespace
