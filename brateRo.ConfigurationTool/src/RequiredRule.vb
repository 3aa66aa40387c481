' Rejects a bound value that is missing, not a string or empty; any other string passes, including
' one of only spaces.
Imports System.Globalization
Imports System.Windows.Controls

Public Class RequiredRule
    Inherits ValidationRule

    Public Overrides Function Validate(value As Object, cultureInfo As System.Globalization.CultureInfo) As System.Windows.Controls.ValidationResult
        Dim input As String = TryCast(CommonUtils.GetBoundValue(value), String)

        If [String].IsNullOrEmpty(input) Then
            Return New ValidationResult(False, "Please specify a value.")
        End If

        Return New ValidationResult(True, Nothing)
    End Function
End Class
