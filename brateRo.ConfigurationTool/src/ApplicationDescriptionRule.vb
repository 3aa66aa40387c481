Imports System.Globalization
Imports System.Windows.Controls

''' <summary>
''' Validates a bound value as an optional description: empty or short text passes, and longer text
''' fails with a message naming the limit.
''' </summary>
Public Class ApplicationDescriptionRule
    Inherits ValidationRule

    Public Overrides Function Validate(value As Object, cultureInfo As System.Globalization.CultureInfo) As System.Windows.Controls.ValidationResult
        ' TryCast yields Nothing for a non-string value, so such a value takes the empty branch
        ' and passes.
        Dim description As String = TryCast(CommonUtils.GetBoundValue(value), String)

        ' The description is optional; up to 500 characters pass, and 501 characters fail.
        If [String].IsNullOrEmpty(description) Then
            Return New ValidationResult(True, Nothing)
        ElseIf description.Length > 500 Then
            Return New ValidationResult(False, [String].Format("The string is too long. Max length: {0}.", 500))
        End If

        Return New ValidationResult(True, Nothing)

    End Function
End Class
