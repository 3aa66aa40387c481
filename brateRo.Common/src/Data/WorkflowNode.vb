' In-memory workflow node with its arcs; the list starts empty rather than Nothing.
Namespace Data
    Public Class WorkflowNode
        Public Property Id As String

        Public Property Name As String

        Public Property Arcs As List(Of WorkflowArc) = New List(Of WorkflowArc)
    End Class
End Namespace
