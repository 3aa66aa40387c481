' In-memory workflow arc: its id, its name and the id of the node it leads to.
Namespace Data
    Public Class WorkflowArc
        Public Property Id As String

        Public Property TargetNodeId As String

        Public Property Name As String
    End Class
End Namespace
