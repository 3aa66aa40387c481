' String codes naming the action a log entry records, such as adding, updating or deleting an
' item, or the start and end of a sync run; Converter logs its failures under Convert.
Namespace Implementations
    Public NotInheritable Class SyncActions
        Public Const Add As String = "Add"
        Public Const Update As String = "Update"
        Public Const Delete As String = "Delete"
        Public Const Convert As String = "Convert"
        Public Const StartSync As String = "Start sync"
        Public Const EndSync As String = "End sync"
        Public Const Parse As String = "Parse"
        Public Const Load As String = "Load"
        Public Const Cast As String = "Cast"
        Public Const GetSetting As String = "Get setting"
        Public Const Initialization As String = "Initialization"
    End Class
End Namespace
