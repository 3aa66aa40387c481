Imports System.IO
Imports brateRo.Common.Sharp

''' <summary>
''' The service's schedule, read from a Settings.xml the way SyncService reads it.
''' </summary>
Public Class ScheduleTests

    ''' <summary>
    ''' Each call writes the XML to a new temporary file, reads it through its DefaultPath() and
    ''' deletes the file, so every check reads the schedule afresh.
    ''' </summary>
    Private Shared Function ReadSettings(xml As String) As IServiceSettingsInfo
        Dim path As String = IO.Path.GetTempFileName()
        Try
            File.WriteAllText(path, xml)
            Dim manager As New NewServiceSettingManager(path)
            Return manager.ReadSetting(manager.DefaultPath())
        Finally
            File.Delete(path)
        End Try
    End Function

    <Fact>
    Public Sub PeriodAcrossMidnightDisablesSyncOnBothSidesOfIt()
        ' The period from 10 PM to 2 AM crosses midnight.
        Dim xml As String = "<settings><interval>60</interval><period start=""10:00 PM"" end=""02:00 AM"" /></settings>"
        Dim day As New Date(2024, 3, 5)
        ' These times must be disabled: 22:00, 23:59:30, 00:00 (day itself is midnight) and 02:00,
        ' so both ends of the period count. The next loop requires that 21:59, 02:01 and noon are
        ' not.
        For Each time In {day.AddHours(22), day.AddHours(23).AddMinutes(59).AddSeconds(30), day, day.AddHours(2)}
            Assert.True(SyncService.IsSyncDisabled(ReadSettings(xml), time), time.ToString())
        Next
        For Each time In {day.AddHours(21).AddMinutes(59), day.AddHours(2).AddMinutes(1), day.AddHours(12)}
            Assert.False(SyncService.IsSyncDisabled(ReadSettings(xml), time), time.ToString())
        Next
    End Sub

    <Fact>
    Public Sub NextPassStartsOneIntervalAfterTheStartOfThisOne()
        Dim settings = ReadSettings("<settings><interval>5</interval></settings>")
        Dim start As New Date(2024, 3, 5, 10, 0, 0)
        ' With an interval of 5 minutes and a pass that began at 10:00, at 10:02 the next pass is
        ' 5 − 2 = 3 minutes away. At 10:07 it is already due, which gives Zero, not a negative
        ' span.
        Assert.Equal(TimeSpan.FromMinutes(3), SyncService.TimeToNextInterval(settings, start, start.AddMinutes(2)))
        Assert.Equal(TimeSpan.Zero, SyncService.TimeToNextInterval(settings, start, start.AddMinutes(7)))
    End Sub

End Class
