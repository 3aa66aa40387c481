Imports System.ServiceProcess
Imports System.Threading
Imports brateRo.Common.Interfaces
Imports brateRo.Common.Interfaces.Data
Imports brateRo.Common.Sharp.Extensions
Imports SimpleInjector
Imports SimpleInjector.Lifestyles

''' <summary>
''' The background service. At the start of each interval (Settings.xml "interval", in minutes), and
''' outside the periods in which Settings.xml disables synchronisation, it rereads the profiles and
''' runs one sync pass for each active one, each in its own scope, and then trims SyncLogs to the
''' profile's CutOffSyncLogsAfterThisNumberOfRecords. Custom command 128 (EndSync) lets the current
''' profile finish and then stops the service.
''' </summary>
Public Class SyncService
    Inherits ServiceBase

    Public Const SyncServiceName As String = "brateRoService"

    Private Const EndSyncCommand As Integer = 128

    Private m_container As Container
    Private m_worker As Thread
    Private ReadOnly m_endRequested As New ManualResetEvent(False)

    Public Sub New()
        ServiceName = SyncServiceName
        CanStop = True
    End Sub

    Public Shared Sub Main()
        ServiceBase.Run(New SyncService())
    End Sub

    Protected Overrides Sub OnStart(args As String())
        m_container = New Container()
        m_container.Options.DefaultScopedLifestyle = New ThreadScopedLifestyle()
        Bootstrapper.Bootstrapper.InitService(m_container, True)
        m_container.GetInstance(Of IStatistics)().EnableCounters(True)

        m_worker = New Thread(AddressOf RunSchedule) With {.IsBackground = True}
        m_worker.Start()
    End Sub

    ''' <summary>
    ''' A plain stop does not wait for the pass that is running.
    ''' </summary>
    Protected Overrides Sub OnStop()
        m_endRequested.Set()
        m_container.GetInstance(Of IStatistics)().SendCounterInfo()
    End Sub

    Protected Overrides Sub OnCustomCommand(command As Integer)
        If command = EndSyncCommand Then
            m_endRequested.Set()
            m_worker.Join()
            [Stop]()
        End If
    End Sub

    Private Sub RunSchedule()
        Dim serviceSettingManager As IServiceSettingManager = m_container.GetInstance(Of IServiceSettingManager)()
        Do
            Dim intervalStart As DateTime = DateTime.Now
            Dim serviceSettings As IServiceSettingsInfo = serviceSettingManager.ReadSetting(serviceSettingManager.DefaultPath())
            If Not IsSyncDisabled(serviceSettings, intervalStart) Then
                SyncActiveProfiles()
            End If
            If m_endRequested.WaitOne(TimeToNextInterval(serviceSettings, intervalStart, DateTime.Now)) Then Exit Do
        Loop
    End Sub

    ''' <summary>
    ''' The wait from now to the start of the next interval, counted from the start of this one; no
    ''' wait when the pass took longer than the interval.
    ''' </summary>
    Public Shared Function TimeToNextInterval(serviceSettings As IServiceSettingsInfo, intervalStart As DateTime, now As DateTime) As TimeSpan
        Dim waitTime As TimeSpan = intervalStart.AddMinutes(Integer.Parse(serviceSettings.Interval)) - now
        If waitTime < TimeSpan.Zero Then waitTime = TimeSpan.Zero
        Return waitTime
    End Function

    ''' <summary>
    ''' True when the minute of the day falls in one of the disabled periods (given to the minute,
    ''' both ends included); a period that runs past midnight is split there first.
    ''' </summary>
    Public Shared Function IsSyncDisabled(serviceSettings As IServiceSettingsInfo, time As DateTime) As Boolean
        serviceSettings.SplitByNoon()
        Dim minute As New TimeSpan(time.Hour, time.Minute, 0)
        Return serviceSettings.Times.Any(Function(period) period.PeriodStartTime.TimeOfDay <= minute AndAlso minute <= period.PeriodEndTime.TimeOfDay)
    End Function

    ''' <summary>
    ''' One pass for each active profile; a failure of one profile is written to the event log and
    ''' the others still run. An end request lets the current profile finish.
    ''' </summary>
    Private Sub SyncActiveProfiles()
        Dim settingsAccess As ISettingsAccess = m_container.GetInstance(Of ISettingsAccess)()
        settingsAccess.RereadDatabase()
        For Each profile As ISyncApplications In settingsAccess.GetApplications()
            If m_endRequested.WaitOne(0) Then Exit For
            Try
                Using ThreadScopedLifestyle.BeginScope(m_container)
                    Dim runner As SyncRunner = m_container.GetInstance(Of SyncRunner)()
                    runner.Application = profile
                    runner.Sync(AddressOf PostMessage)
                    TrimSyncLogs(m_container.GetInstance(Of IApplicationSettingsManager)(), m_container.GetInstance(Of ILogAccess)())
                End Using
            Catch ex As Exception
                PostMessage(String.Format("{0}: {1}", profile.Name, ex.Message))
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Keeps the newest rows of SyncLogs up to the profile's CutOffSyncLogsAfterThisNumberOfRecords; a
    ''' blank or non-numeric value keeps them all.
    ''' </summary>
    Private Shared Sub TrimSyncLogs(settingsManager As IApplicationSettingsManager, logAccess As ILogAccess)
        Dim keepCount As Integer
        If Integer.TryParse(settingsManager.GetSettingValue(Constants.ProfileSyncSettings.CutOffSyncLogsAfterThisNumberOfRecords), keepCount) AndAlso keepCount > 0 Then
            Dim recordsCount As Integer = logAccess.GetRecordsCount()
            If recordsCount > keepCount Then logAccess.DeleteFromStart(recordsCount - keepCount)
        End If
    End Sub

    Private Sub PostMessage(message As String)
        EventLog.WriteEntry(message, EventLogEntryType.Error)
    End Sub
End Class
