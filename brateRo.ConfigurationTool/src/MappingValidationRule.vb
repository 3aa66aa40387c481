' Validates a grid row through its BindingGroup for field mappings and for lookup value mappings.
' Each rule accepts a row that is wholly blank or wholly filled in, and rejects a row that is only
' partly filled.
Imports brateRo.Common.Data
Imports System.Globalization
Imports System.Windows.Controls
Imports System.Windows.Data

Public Class MappingValidationRule
    Inherits ValidationRule

    Public Overrides Function Validate(value As Object, cultureInfo As CultureInfo) As ValidationResult
        Dim m As SyncMappings = DirectCast(DirectCast(value, BindingGroup).Items(0), SyncMappings)
        ' A row with both names Nothing counts as untouched and passes, even if FieldType is set.
        If m.InternalFieldName Is Nothing And m.ExternalFieldName Is Nothing Then
            Return ValidationResult.ValidResult
        End If
        If m.InternalFieldName IsNot Nothing AndAlso m.ExternalFieldName IsNot Nothing AndAlso m.FieldType IsNot Nothing Then
            Return ValidationResult.ValidResult
        End If

        Return New ValidationResult(False, "Please make sure that all fields are filled in.")
    End Function
End Class

Public Class LookupMappingValidationRule
    Inherits ValidationRule

    Public Overrides Function Validate(value As Object, cultureInfo As CultureInfo) As ValidationResult
        Dim m As SyncLookupMappings = DirectCast(DirectCast(value, BindingGroup).Items(0), SyncLookupMappings)
        ' The external value counts as blank when it is only whitespace, but the internal value
        ' only when it is null or empty. So "" with "  " passes, and "A" with " " fails.
        If String.IsNullOrEmpty(m.InternalFieldValue) And String.IsNullOrWhiteSpace(m.ExternalFieldValue) Then
            Return ValidationResult.ValidResult
        End If
        If Not String.IsNullOrEmpty(m.InternalFieldValue) AndAlso Not String.IsNullOrWhiteSpace(m.ExternalFieldValue) Then
            Return ValidationResult.ValidResult
        End If

        Return New ValidationResult(False, "Please make sure that all fields are filled in.")
    End Function
End Class
