' Validates an optional e-mail address: empty input passes, over 255 characters fails, and
' anything else must match the pattern.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Windows.Controls

Public Class ValidEmailRule
    Inherits ValidationRule

    Public Overrides Function Validate(value As Object, cultureInfo As System.Globalization.CultureInfo) As System.Windows.Controls.ValidationResult
        Dim input As String = TryCast(CommonUtils.GetBoundValue(value), String)

        ' The pattern wants word-character segments before the @, then one to five domain labels
        ' each ending in a dot, then a suffix of 2 to 10 letters. The result is consulted only
        ' after the empty and length checks.
        Dim match As Boolean = input IsNot Nothing AndAlso Regex.IsMatch(input, "^(?:[\w]+(?:['\-_\+]+[\w]+)*)(?:\.[\w]+(?:['\-_]+[\w]+)*)*@(?:[^-\W_](?:(?!_)[\w\-])*\.){1,5}(?:[A-Za-z]){2,10}$")

        If [String].IsNullOrEmpty(input) Then
            Return New ValidationResult(True, Nothing)
        ElseIf input.Length > 255 Then
            Return New ValidationResult(False, [String].Format("The string is too long. Max length: {0}.", 255))
        ElseIf Not match Then
            Return New ValidationResult(False, "The e-mail address is invalid.")
        End If

        Return New ValidationResult(True, Nothing)
    End Function
End Class
