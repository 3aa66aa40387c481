' Validates a required text value for a WPF binding, accepting it only when it is non-empty and at
' most 30 characters long.
Imports System.Globalization
Imports System.Windows.Controls

Public Class AppCodeRule
    Inherits ValidationRule

    Public Overrides Function Validate(value As Object, cultureInfo As System.Globalization.CultureInfo) As System.Windows.Controls.ValidationResult
        ' TryCast yields Nothing for a non-string value, which the next check rejects as empty.
        Dim input As String = TryCast(CommonUtils.GetBoundValue(value), String)

        If [String].IsNullOrEmpty(input) Then
            Return New ValidationResult(False, "Please specify a value.")
        ElseIf input.Length > 30 Then
            Return New ValidationResult(False, [String].Format("The string is too long. Max length: {0}.", 30))
        End If

        Return New ValidationResult(True, Nothing)
    End Function
End Class
