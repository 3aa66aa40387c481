' String codes for the type of a mapped field pair; Converter translates values only for Lookup.
Namespace Implementations
    Public NotInheritable Class FieldType
        Public Const StringType As String = "String"
        Public Const NumericType As String = "Numeric"
        Public Const DateTimeType As String = "DateTime"
        Public Const RichTextType As String = "RichText"
        Public Const LookupType As String = "Lookup"
    End Class
End Namespace
