' Carries one field's metadata as plain settable properties for the IQACFieldMetadata interface:
' column name and caption, data type, locked and required flags, default value and a dictionary of
' allowed values.
Imports System.Collections.Generic

Public Class ZalnetiaFieldMetadata
    Implements Common.Interfaces.Data.IQACFieldMetadata
    Public Property ColName As String Implements Common.Interfaces.Data.IQACFieldMetadata.ColName
    Public Property ColCaption As String Implements Common.Interfaces.Data.IQACFieldMetadata.ColCaption
    Public Property DataType As String Implements Common.Interfaces.Data.IQACFieldMetadata.DataType
    ''' <summary>
    ''' The locked and required flags are strings, not Booleans, so callers compare them as text.
    ''' </summary>
    Public Property IsColLocked As String Implements Common.Interfaces.Data.IQACFieldMetadata.IsColLocked
    Public Property IsRequired As String Implements Common.Interfaces.Data.IQACFieldMetadata.IsRequired
    Public Property DefaultValue As String Implements Common.Interfaces.Data.IQACFieldMetadata.DefaultValue
    Public Property ListOfValues As Dictionary(Of String, String) Implements Common.Interfaces.Data.IQACFieldMetadata.ListOfValues
End Class
