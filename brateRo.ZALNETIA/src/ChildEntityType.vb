Namespace Global.brateRo.Common.Implementations.Zalnetia

    ''' <summary>
    ''' Kinds of child items an item carries; the values are the ones SyncUniversal passes as
    ''' childType.
    ''' </summary>
    Public Enum ChildEntityType As Integer
        Notes = 0
        Attachments = 1
    End Enum

End Namespace
