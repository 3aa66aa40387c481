' Validates an optional URL: empty input passes, over 255 characters fails, and otherwise the text
' must be a well-formed URI.
Imports System.Globalization
Imports System.Windows.Controls

Public Class ValidUrlRule
    Inherits ValidationRule

    Public Overrides Function Validate(value As Object, cultureInfo As System.Globalization.CultureInfo) As System.Windows.Controls.ValidationResult
        Dim input As String = TryCast(CommonUtils.GetBoundValue(value), String)

        ' RelativeOrAbsolute lets a relative reference pass too, so a value needs no scheme. The
        ' result is used only after the empty and length checks.
        Dim match As Boolean = Uri.IsWellFormedUriString(input, UriKind.RelativeOrAbsolute)

        If [String].IsNullOrEmpty(input) Then
            Return New ValidationResult(True, Nothing)
        ElseIf input.Length > 255 Then
            Return New ValidationResult(False, [String].Format("The string is too long. Max length: {0}.", 255))
        ElseIf Not match Then
            Return New ValidationResult(False, "The URL is invalid.")
        End If

        Return New ValidationResult(True, Nothing)
    End Function
End Class
