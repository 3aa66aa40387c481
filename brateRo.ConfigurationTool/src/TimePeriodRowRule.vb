' Validates time periods in a grid, per cell and per row. The cell rule checks one time string
' against an H:MM AM/PM pattern. The row rule gets the row's IPeriod from a BindingGroup, rejects
' equal start and end times, then checks both strings with the same pattern.
Imports brateRo.Common.Interfaces
Imports System.Windows.Controls
Imports System.Windows.Data
Imports System.Text.RegularExpressions
Imports System.Globalization

Public Class TimePeriodColumnRule
    Inherits ValidationRule


    ''' <summary>
    ''' Validation rule specific for using in a Grid control.
    ''' Applies to a cell of one of two date columns
    ''' </summary>
    ''' <param name="input">String that is to be validated</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ValidateRule(ByVal input As String) As Boolean

        ' Hours run 1 to 12 with an optional leading zero, and minutes 0 to 59 with one or two
        ' digits. Then come one whitespace character and am, AM, pm or PM. So "9:05 AM" and "09:5
        ' pm" pass, while "13:00 PM" and "9:05 Pm" fail.
        Dim re As Regex = New Regex("^((0?[1-9])|(1[0-2])):((0?\d)|([1-5]\d))\s((pm)|(PM)|(am)|(AM))$")

        Return re.Match(input).Success

    End Function


    Public Overrides Function Validate(ByVal value As Object, ByVal cultureInfo As System.Globalization.CultureInfo) As System.Windows.Controls.ValidationResult
        Dim inputString As String

        ' A non-string value becomes an empty string, which never matches, so only a non-empty
        ' string can pass.
        If String.IsNullOrEmpty(TryCast(value, String)) Then
            inputString = String.Empty
        Else
            inputString = value.ToString
        End If

        If ValidateRule(inputString) Then
            Return New ValidationResult(True, Nothing)
        Else
            Return New ValidationResult(False, "The specified period bounds are invalid. Make sure that -- " & vbCrLf &
                                               "- The time format is HH:MM AM/PM, and" & vbCrLf &
                                               "- The start and end times do not coincide.")
        End If
    End Function

End Class

Public Class TimePeriodRowRule
    Inherits ValidationRule


    Public Shared Function ValidateRule(period As IPeriod) As Boolean
        Dim re As Regex = New Regex("^((0?[1-9])|(1[0-2])):((0?\d)|([1-5]\d))\s((pm)|(PM)|(am)|(AM))$")

        ' A period with either time string missing is treated as valid here, before any format or
        ' length check.
        If String.IsNullOrEmpty(period.StartTime) Or _
                String.IsNullOrEmpty(period.EndTime) Then Return True

        If String.IsNullOrEmpty(period.StartTime) Or _
                String.IsNullOrEmpty(period.EndTime) Then Return False

        If re.Match(period.StartTime).Success And _
                re.Match(period.EndTime).Success _
                                        And Not TimePeriodIsZeroLength(period) Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Overrides Function Validate(ByVal value As Object, ByVal cultureInfo As System.Globalization.CultureInfo) As System.Windows.Controls.ValidationResult

        Dim bg As BindingGroup = TryCast(value, BindingGroup)
        Dim period As IPeriod

        If bg.Items.Count > 0 Then
            period = TryCast(bg.Items(0), IPeriod)

            ' Compares the DateTime properties, not the strings, and runs before ValidateRule so
            ' that an equal pair gets its own message.
            If TimePeriodIsZeroLength(period) Then
                Return New ValidationResult(False, "The start time and end time should not coincide.")
            End If

            If ValidateRule(period) Then
                Return New ValidationResult(True, Nothing)
            End If

            Return New ValidationResult(False, "Unable to apply the changes. Some settings are wrong.")
        Else
            Return ValidationResult.ValidResult
        End If

    End Function

    ''' <summary>
    ''' DateTime.Compare is zero only for identical values, so equal clock times on different dates
    ''' are not zero length.
    ''' </summary>
    Public Shared Function TimePeriodIsZeroLength(period As IPeriod) As Boolean
        Return DateTime.Compare(period.PeriodEndTime, period.PeriodStartTime) = 0
    End Function

End Class
