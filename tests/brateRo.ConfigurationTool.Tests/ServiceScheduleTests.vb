Imports System.IO
Imports brateRo.Common.Sharp
Imports brateRo.Common.Sharp.Extensions
Imports brateRo.Common.Sharp.Model
Imports Xunit
Imports ToolResources = brateRo.ConfigurationTool.My.Resources.Resources

''' <summary>
''' ServiceSettingsForm's schedule, saved and read back the way the form does it.
''' </summary>
Public Class ServiceScheduleTests

    ''' <summary>
    ''' Builds the settings the form fills in by default, saves them and reads them back, then
    ''' checks the interval, the single period and that the period starts before it ends.
    ''' </summary>
    <Fact>
    Public Sub DefaultSchedule_IsSavedAndReadBackUnchanged()
        ' GetTempFileName creates an empty file, and the Finally deletes it even when an assertion
        ' fails.
        Dim path As String = IO.Path.GetTempFileName()
        Dim manager As New NewServiceSettingManager(path)
        Try
            ' FillFormDefaultValues, then SaveSettings.
            Dim settings As New ServiceSettingsInfo With {
                .Times = New List(Of Period) From {New Period With {.StartTime = ToolResources.DefaultServiceSetting_PeriodStart, .EndTime = ToolResources.DefaultServiceSetting_PeriodEnd}},
                .Interval = ToolResources.DefaultServiceSetting_Interval,
                .GlobalProxySettings = New ProxySettings()}
            ' Runs before saving, as the form does, so the read-back comparison checks that the
            ' resource times come through this formatting unchanged.
            settings.Times.CorrectSettingTimeFormat()
            ' The default single period must make ReduceTimePeriods return False, and a True fails
            ' the test before anything is saved.
            Assert.False(manager.ReduceTimePeriods(settings))
            ' Saved to DefaultPath() but read from path, so the test holds only while these two
            ' name the same file.
            manager.SaveSetting(manager.DefaultPath(), settings)

            ' ReadConfig.
            Dim readBack = manager.ReadSetting(path)

            Assert.Equal(ToolResources.DefaultServiceSetting_Interval, readBack.Interval)
            Dim period = Assert.Single(readBack.Times)
            ' Arrays compare element by element, so start and end are checked in one assertion.
            Assert.Equal({ToolResources.DefaultServiceSetting_PeriodStart, ToolResources.DefaultServiceSetting_PeriodEnd}, {period.StartTime, period.EndTime})
            ' The default must be a real period, as the form's TimePeriodRowRule asks.
            Assert.True(period.PeriodStartTime < period.PeriodEndTime)
        Finally
            File.Delete(path)
        End Try
    End Sub

End Class
