' Holds a 12-hour clock time as hours, minutes and an AM/PM period. Every constructor ends in the
' string constructor, which parses text of the form "h:mm AM". The DateTime constructors first
' format the date into that same text, and the parameterless one uses the current time. ToString
' writes the time back with two-digit hours and minutes. Compare orders two times by their period
' first, then by parsing both ToString results as DateTime values.
Imports System.Text.RegularExpressions

Namespace Utils
Public Class Time
    Implements IComparer(Of Time)

    ''' <summary>
    ''' Hold the values exactly as the regex captured them, so hours range from 0 to 12 and minutes
    ''' from 0 to 59.
    ''' </summary>
    Private m_hours As Int32
    Private m_minutes As Int32
    Private m_period As Period

    Public Sub New()
        Me.New(DateTime.Now)
    End Sub

    Public Sub New(dateTime As DateTime)
        Me.New(GetTimeFromDate(dateTime))
    End Sub

    Public Sub New(time As String)
        ' Group 1 captures the hours (0–12), group 4 the minutes (0–59) and group 7 the period,
        ' separated by exactly one space. For example, "9:05 PM" gives hours 9, minutes 5 and PM.
        Dim regEx As New Regex("^((0?\d)|(1[0-2])):((0?\d)|([1-5]\d))\s([AP]M)$")

        Dim match = regEx.Match(time)

        If match.Success Then
            m_hours = Int32.Parse(match.Groups(1).Value)
            m_minutes = Int32.Parse(match.Groups(4).Value)

            Select Case match.Groups(7).Value
                Case "AM"
                    m_period = Period.AM
                Case "PM"
                    m_period = Period.PM
                Case Else
                    Throw New TimeFormatException
            End Select
        Else
            Throw New TimeFormatException
        End If
    End Sub

    Private Shared Function GetTimeFromDate(dateTime As DateTime) As String
        Dim hours As Int32

        ' Converts 24-hour to 12-hour form: hour 0 becomes 12, 1 to 12 stay as they are, and 13 or
        ' later subtract 12. For example, 00:15 formats as "12:15 AM" and 13:07 as "01:07 PM".
        Select Case dateTime.Hour
            Case 0
                hours = 12
            Case 1 To 12
                hours = dateTime.Hour
            Case 13 To 24
                hours = dateTime.Hour - 12
        End Select

        Return String.Format("{0:00}:{1:00} {2}",
                             hours,
                             dateTime.Minute,
                             IIf(dateTime.Hour > 11, "PM", "AM"))
    End Function

    Public Overrides Function ToString() As String
        Return String.Format("{0:00}:{1:00} {2}", Me.m_hours, m_minutes, m_period.ToString)
    End Function

    Public Function Compare(time1 As Time, time2 As Time) As Integer Implements System.Collections.Generic.IComparer(Of Time).Compare
        ' Period.PM only supplies a comparer instance. A difference in period decides the result
        ' on its own, so "11:00 AM" against "01:00 PM" returns -1 before any clock parsing.
        If Period.PM.Compare(time1.m_period, time2.m_period) > 0 Then
            Return 1
        ElseIf Period.PM.Compare(time1.m_period, time2.m_period) < 0 Then
            Return -1
        End If

        Return DateTime.Compare(DateTime.Parse(time1.ToString), DateTime.Parse(time2.ToString))
    End Function

    Private Class Period
        Implements IComparer(Of Period)

        Private m_period As String

        Private Sub New(per As String)
            Me.m_period = per
        End Sub

        Public Shared Function AM() As Period
            Return New Period("AM")
        End Function

        Public Shared Function PM() As Period
            Return New Period("PM")
        End Function

        Public Overrides Function ToString() As String
            Return m_period
        End Function

        ''' <summary>
        ''' Compares by the stored period text: equal text gives 0, and otherwise the first
        ''' argument's text alone picks the sign.
        ''' </summary>
        Public Function Compare(period1 As Period, period2 As Period) As Integer Implements System.Collections.Generic.IComparer(Of Period).Compare
            If period1.m_period = period2.m_period Then
                Return 0
            ElseIf period1.m_period = "AM" Then 'AM is less then PM, that means negative value
                Return -1
            ElseIf period1.m_period = "PM" Then
                Return 1
            End If
        End Function
    End Class
End Class
End Namespace
