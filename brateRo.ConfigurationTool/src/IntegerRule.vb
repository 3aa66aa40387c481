' Accepts a bound value only when it parses as an unsigned 32-bit integer.
Imports System.Globalization
Imports System.Windows.Controls

Public Class IntegerRule
    Inherits ValidationRule

    Public Overrides Function Validate(value As Object, cultureInfo As System.Globalization.CultureInfo) As System.Windows.Controls.ValidationResult
        Dim input As String = TryCast(CommonUtils.GetBoundValue(value), String)

        Dim val As UInteger

        Try

            ' UInteger.TryParse returns False rather than throwing for null, empty, negative,
            ' fractional or over-range text, so "42" passes while "-1", "4.5" and "4294967296"
            ' fail.
            If UInteger.TryParse(input, val) Then
                Return New ValidationResult(True, Nothing)
            Else
                Return New ValidationResult(False, "Please specify a  numeric value.")
            End If

        Catch ex As Exception
            Return New ValidationResult(False, "Please specify a  numeric value.")

        End Try

    End Function
End Class
