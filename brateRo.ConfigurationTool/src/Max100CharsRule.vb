Imports System.Globalization
Imports System.Windows.Controls

''' <summary>
''' Validates a bound value as optional text: empty text or text of at most 100 characters passes,
''' and longer text fails with a message naming the limit.
''' </summary>
Public Class Max100CharsRule
    Inherits ValidationRule

    Public Overrides Function Validate(value As Object, cultureInfo As System.Globalization.CultureInfo) As System.Windows.Controls.ValidationResult
        ' TryCast turns a non-string value into Nothing, which then passes as empty.
        Dim input As String = TryCast(CommonUtils.GetBoundValue(value), String)

        ' The value is optional; 100 characters is the longest accepted value, and 101 characters
        ' fail.
        If [String].IsNullOrEmpty(input) Then
            Return New ValidationResult(True, Nothing)
        ElseIf input.Length <= 100 Then
            Return New ValidationResult(True, Nothing)
        End If

        Return New ValidationResult(False, [String].Format("The string is too long. Max length: {0}.", 100))
    End Function
End Class
