Imports System.IO
Imports System.Xml.Serialization
Imports System.Text.RegularExpressions

Namespace Utils
''' <summary>
''' Provides helper functionality for manipulating settings information
''' </summary>
''' <remarks></remarks>
Public Module ServiceSettingManager
    ''' <summary>
    ''' Reads configuration data from a local file
    ''' </summary>
    ''' <param name="pathToSettingsFile">Path to a XML-file containing configuration data</param>
    ''' <returns>An object containing configuration data</returns>
    ''' <remarks></remarks>
    Public Function ReadSetting(ByVal pathToSettingsFile As String) As ServiceSettingsInfo
        Dim fs As FileStream = Nothing
        Dim setting As ServiceSettingsInfo
        Try
            ' A missing file is rethrown with only the path and no inner exception; every other
            ' failure is wrapped with its message.
            fs = New FileStream(pathToSettingsFile, FileMode.Open, FileAccess.Read)
            Dim serializer As New XmlSerializer(GetType(ServiceSettingsInfo))
            setting = CType(serializer.Deserialize(fs), ServiceSettingsInfo)
            Return setting
        Catch ex As FileNotFoundException
            Throw New FileNotFoundException(String.Format("Cannot open the file '{0}'.", pathToSettingsFile))
        Catch ex As System.Exception
            Throw New Exception(String.Format("An error occurred while parsing configuration data: '{0}'.", ex.Message), ex)
        Finally
            ' Runs on success and on every error, so the file is not left open.
            If fs IsNot Nothing Then
                fs.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Save configuration data to a local file
    ''' </summary>
    ''' <param name="pathToSettingsFile">Path to a XML-file to be created or overwritten</param>
    ''' <param name="objSettingsInfo">An object containing configuration data</param>
    ''' <remarks></remarks>
    Public Sub SaveSetting(ByVal pathToSettingsFile As String, ByVal objSettingsInfo As ServiceSettingsInfo)
        Dim fs As FileStream = Nothing
        Try
            ' FileMode.Create overwrites an existing file.
            fs = New FileStream(pathToSettingsFile, FileMode.Create)
            Dim serializer As New XmlSerializer(GetType(ServiceSettingsInfo))
            serializer.Serialize(fs, objSettingsInfo)
        Catch ex As FileNotFoundException
            Throw New FileNotFoundException(String.Format("Cannot open the file '{0}'.", pathToSettingsFile))
        Catch ex As System.Exception
            Throw New Exception(String.Format("An error occurred while saving settings: '{0}'.", ex.Message), ex)
        Finally
            If fs IsNot Nothing Then
                fs.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reduces number of time periods by joining those ones intersecting each other.
    ''' </summary>
    ''' <param name="objSettingInfo">The <see cref="ServiceSettingsInfo"/> containing settings to be amended</param>
    ''' <returns>
    ''' Returns <c>true</c> in case the number of time periods has been changed by this method;
    ''' otherwise returns <c>false</c>
    ''' </returns>
    ''' <remarks></remarks>
    Public Function ReduceTimePeriods(ByRef objSettingInfo As ServiceSettingsInfo) As Boolean
        Dim mergedPeriods As New List(Of Period)
        Dim oldCount As Integer

        ' Splitting first keeps every period within one day, so sorting and merging compare plain
        ' times. Times must not be Nothing.
        objSettingInfo.SplitByNoon()
        ' A blank Period serves only as the comparer.
        objSettingInfo.Times.Sort(New Period())
        If objSettingInfo.Times.Count > 0 Then
            mergedPeriods.Add(objSettingInfo.Times.First)
        End If
        If objSettingInfo.Times.Count > 1 Then
            Dim lastMergedPeriod As Period
            Dim mergedPeriod As Period
            For Each currentPeriod As Period In objSettingInfo.Times.GetRange(1, objSettingInfo.Times.Count - 1)
                ' All items in "mergedPeriods" are sorted ascending. So we can compare only the last
                ' item in "mergedPeriods" with a new "currentPeriod" because all previous items will pass
                ' the intersection test. In case the new "currentPeriod" intersects with the last item in
                ' "mergedPeriods" so it will intersect with all previous items.
                lastMergedPeriod = mergedPeriods.Last
                ' Touching periods count as overlapping: 08:00 AM–10:00 AM and 10:00 AM–11:00 AM
                ' become 08:00 AM–11:00 AM.
                If IntersecPeriods(lastMergedPeriod, currentPeriod) Then
                    ' The last entry is replaced, so later periods are tested against the widened
                    ' range.
                    mergedPeriods.RemoveAt(mergedPeriods.Count - 1)
                    mergedPeriod = MergePeriods(lastMergedPeriod, currentPeriod)
                    mergedPeriods.Add(mergedPeriod)
                Else
                    mergedPeriods.Add(currentPeriod)
                End If
            Next
        End If

        ' The count is taken after splitting, so the result tells only whether merging removed
        ' periods, not whether splitting added them.
        oldCount = objSettingInfo.Times.Count
        objSettingInfo.Times = mergedPeriods
        If oldCount = mergedPeriods.Count Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Function IntersecPeriods(ByVal period1 As Period, ByVal period2 As Period) As Boolean
        ' Assumes period2 starts no earlier than period1, as the sorted list ensures.
        Return period1.PeriodEndTime.CompareTo(period2.PeriodStartTime) >= 0
    End Function

    Private Function MergePeriods(ByVal period1 As Period, ByVal period2 As Period) As Period
        Dim mergedPeriod As New Period
        With mergedPeriod
            ' period1 comes first in sorted order, so its start is the earliest.
            .StartTime = period1.StartTime
            ' Keeps the later end so a contained period cannot shorten it: 08:00 AM–12:00 PM with
            ' 09:00 AM–10:00 AM stays 08:00 AM–12:00 PM.
            .EndTime = TryCast(IIf(period1.PeriodEndTime.CompareTo(period2.PeriodEndTime) > 0, period1.EndTime, period2.EndTime), String)
        End With

        Return mergedPeriod
    End Function

    ''' <summary>
    ''' Corrects time values formatted like "08:30 pm"/"8:30 am" into "08:30 PM"/"08:30 AM"
    ''' </summary>
    ''' <param name="times">A <see cref="List(Of Period)"/>containing the time values to be formatted</param>
    ''' <remarks>This method processes regardless the case of value</remarks>
    Public Sub CorrectSettingTimeFormat(ByVal times As List(Of Period))
        ' Periods are changed in place.
        For Each objPeriod As Period In times
            objPeriod.StartTime = ChangeTimeFormat(objPeriod.StartTime)
            objPeriod.EndTime = ChangeTimeFormat(objPeriod.EndTime)
        Next
    End Sub

    Private Function ChangeTimeFormat(ByVal time As String) As String
        ' Hours 0–12 and minutes 0–59, each with an optional leading zero, one whitespace, then AM
        ' or PM.
        With New Regex("^((0?\d)|(1[0-2])):((0?\d)|([1-5]\d))\s([AP]M)$", RegexOptions.IgnoreCase)
            Dim timeParts = .Match(time)
            If timeParts.Success Then
                ' Groups 1, 4 and 7 are hour, minute and AM/PM; adding parentheses shifts them.
                ' Example: "8:5 PM" becomes "08:05 PM".
                Return String.Format("{0:00}:{1:00} {2}", Integer.Parse(timeParts.Groups(1).Value), Integer.Parse(timeParts.Groups(4).Value), timeParts.Groups(7).Value.ToUpperInvariant())
            Else
                ' Values that do not match are returned unchanged.
                Return time
            End If
        End With
    End Function

End Module

''' <summary>
''' An object containing configuration data.
''' </summary>
''' <remarks></remarks>
<XmlRoot("settings")> _
Public Class ServiceSettingsInfo
    Private m_times As List(Of Period)
    Private m_interval As String

    ''' <summary>
    ''' Each period is written as a repeated period element directly under settings, with no
    ''' wrapper.
    ''' </summary>
    <XmlElement("period")> _
    Public Property Times() As List(Of Period)
        Get
            Return m_times
        End Get
        Set(ByVal value As List(Of Period))
            m_times = value
        End Set
    End Property

    <XmlElement("interval")> _
    Public Property Interval() As String
        Get
            Return m_interval
        End Get
        Set(ByVal value As String)
            m_interval = value
        End Set
    End Property

    ''' <summary>
    ''' Splits intervals by noon
    ''' </summary>
    ''' <remarks>Intervals are split in place</remarks>
    Public Sub SplitByNoon()
        Dim arPeriodIndexes As New List(Of Integer)
        Dim arSplitPeriods As New List(Of Period)
        For Each period In Me.Times
            ' PeriodStartTime moves the start back a day when it is later than the end, so a
            ' differing day means the period crosses midnight. Example: 10:00 PM–02:00 AM becomes
            ' 10:00 PM–11:59 PM and 12:00 AM–02:00 AM.
            If period.PeriodStartTime.Day <> period.PeriodEndTime.Day Then 'we are sure that it is the next day 
                ' Indexes are collected because removing from Times inside the For Each would
                ' break the enumeration.
                arPeriodIndexes.Add(Me.Times.IndexOf(period))
                Dim firstPeriodofDay As New Period
                Dim secondPeriodOfDay As New Period
                With firstPeriodofDay
                    .StartTime = period.StartTime
                    .EndTime = "11:59 PM"
                End With
                With secondPeriodOfDay
                    .StartTime = "12:00 AM"
                    .EndTime = period.EndTime
                End With
                arSplitPeriods.Add(firstPeriodofDay)
                arSplitPeriods.Add(secondPeriodOfDay)
            End If

        Next
        Dim intArray As Integer() = arPeriodIndexes.ToArray
        ' Removing from the highest index down keeps the remaining indexes valid.
        For i As Integer = intArray.Length - 1 To 0 Step -1
            Me.Times.RemoveAt(intArray(i))
        Next
        ' Split parts are appended at the end, so order is lost; ReduceTimePeriods sorts
        ' afterwards.
        Me.Times.AddRange(arSplitPeriods)

    End Sub

End Class

''' <summary>
''' Represents a time period in which the synchronization job is allowed to run.
''' </summary>
''' <remarks></remarks>
Public Class Period
    Implements IComparer(Of Period)

    Private m_start As String
    Private m_end As String

    <XmlAttribute("start")> _
    Public Property StartTime() As String
        Get
            Return m_start
        End Get
        Set(ByVal value As String)
            m_start = value
        End Set
    End Property

    <XmlAttribute("end")> _
    Public Property EndTime() As String
        Get
            Return m_end
        End Get
        Set(ByVal value As String)
            m_end = value
        End Set
    End Property

    ''' <summary>
    ''' Time-only strings parse onto the current date using the current culture; an unparsable value
    ''' yields Date.MinValue.
    ''' </summary>
    Public ReadOnly Property PeriodStartTime() As Date
        Get
            Dim dtmTime As Date
            If Date.TryParse(m_start, dtmTime) Then
                ' A start later than the end is taken as the previous day, so a period over
                ' midnight still runs forward.
                If Date.Compare(dtmTime, Me.PeriodEndTime) > 0 Then
                    dtmTime = dtmTime.AddDays(-1)
                End If
                Return dtmTime
            End If
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property PeriodEndTime() As Date
        Get
            Dim dtmTime As Date
            If Date.TryParse(m_end, dtmTime) Then
                Return dtmTime
            End If
            Return Nothing
        End Get
    End Property

    Public Function Compare(ByVal period1 As Period, ByVal period2 As Period) As Integer Implements System.Collections.Generic.IComparer(Of Period).Compare
        ' Orders by start only; a period over midnight sorts by its start on the previous day.
        Return period1.PeriodStartTime.CompareTo(period2.PeriodStartTime)
    End Function
End Class
End Namespace
