' Checks an optional server name by length alone: empty, null or non-string input passes, up to
' 255 characters passes, and 256 or more fails; the form of the text is not examined.
Imports System.Globalization
Imports System.Windows.Controls

Public Class ValidServerNameRule
    Inherits ValidationRule

    Public Overrides Function Validate(value As Object, cultureInfo As System.Globalization.CultureInfo) As System.Windows.Controls.ValidationResult
        Dim input As String = TryCast(CommonUtils.GetBoundValue(value), String)

        If [String].IsNullOrEmpty(input) Then
            Return New ValidationResult(True, Nothing)
        ElseIf input.Length > 255 Then
            Return New ValidationResult(False, [String].Format("The string is too long. Max length: {0}.", 255))
        End If

        Return New ValidationResult(True, Nothing)
    End Function
End Class
