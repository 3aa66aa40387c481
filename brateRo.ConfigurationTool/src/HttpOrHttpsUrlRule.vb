Imports System.Globalization
Imports System.Windows.Controls

''' <summary>
''' Validates a bound value as an optional web address: empty text passes, overlong text fails, and
''' other text must parse as an absolute URI whose scheme is http or https.
''' </summary>
Public Class HttpOrHttpsUrlRule
    Inherits ValidationRule

    Public Overrides Function Validate(value As Object, cultureInfo As System.Globalization.CultureInfo) As System.Windows.Controls.ValidationResult
        ' TryCast turns a non-string value into Nothing, which then passes as empty.
        Dim input As String = TryCast(CommonUtils.GetBoundValue(value), String)
        Dim uriResult As Uri = Nothing

        ' Empty passes; over 255 characters fails before parsing.
        If [String].IsNullOrEmpty(input) Then
            Return New ValidationResult(True, Nothing)
        ElseIf input.Length > 255 Then
            Return New ValidationResult(False, [String].Format("The string is too long. Max length: {0}.", 255))
        ElseIf Uri.TryCreate(input, UriKind.Absolute, uriResult) Then
            If [String].Equals(uriResult.Scheme, "http", StringComparison.InvariantCultureIgnoreCase) Or _
                    [String].Equals(uriResult.Scheme, "https", StringComparison.InvariantCultureIgnoreCase) Then
                Return New ValidationResult(True, Nothing)
            Else
                Return New ValidationResult(False, "The URL is invalid. Scheme should be HTTP or HTTPS.")
            End If
        Else
            Return New ValidationResult(False, "The URL is invalid. Scheme should be HTTP or HTTPS.")
        End If
    End Function
End Class
