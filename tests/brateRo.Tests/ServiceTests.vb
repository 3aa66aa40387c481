Imports System.Threading

''' <summary>
''' SyncService as mono-service drives it: a pass on start for each active profile, and custom
''' command 128 (EndSync, sent by the configuration tool) ends the schedule and stops the service;
''' after each pass the log is trimmed to the profile's size.
''' </summary>
Public Class ServiceTests
    Implements IDisposable

    Private ReadOnly m_standIns As New StandIns()

    Public Sub Dispose() Implements IDisposable.Dispose
        m_standIns.Dispose()
    End Sub

    Private NotInheritable Class ControlledService
        Inherits SyncService

        Public Sub Start()
            OnStart(Nothing)
        End Sub

        Public Sub Command(command As Integer)
            OnCustomCommand(command)
        End Sub

        Public Property Stopped As Boolean

        Protected Overrides Sub OnStop()
            MyBase.OnStop()
            Stopped = True
        End Sub
    End Class

    ''' <summary>
    ''' Starts the service, waits for the end of the profile's first pass and sends EndSync (128).
    ''' </summary>
    Private Shared Function RunFirstPass(harness As SyncHarness) As ControlledService
        Dim service As New ControlledService()
        service.Start()
        Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
        Do Until harness.Logs().Any(Function(l) l.SyncAction = "End sync") OrElse DateTime.Now > deadline
            Thread.Sleep(200)
        Loop
        Assert.True(Task.Run(Sub() service.Command(128)).Wait(TimeSpan.FromSeconds(10)))
        Return service
    End Function

    <Fact>
    Public Sub StartRunsAPassForEachActiveProfileAndEndSyncStopsTheService()
        Using active As New SyncHarness(m_standIns, "Both"), inactive As New SyncHarness(m_standIns, "Both")
            Dim bug As ISyncObject = active.Zalnetia().GetEmptySyncObject(Nothing)
            bug.SetFieldValue("Title", "Crash on save")
            active.Zalnetia().AddItem(bug)
            Dim profile As ISyncApplications = inactive.Settings.GetApplications().Single(Function(a) a.SyncApplicationId = inactive.AppId)
            profile.IsActive = "N"
            inactive.Settings.UpdateSyncApplicationItem(profile)

            Assert.True(RunFirstPass(active).Stopped)
            Assert.Single(active.Keys(ChildKeyType.NotAChild))
            Assert.Empty(inactive.Logs())
        End Using
    End Sub

    <Fact>
    Public Sub APassEndsWithTheLogTrimmedToTheProfilesSize()
        Using harness As New SyncHarness(m_standIns, "Both")
            ' Two new bugs make a pass of six rows: start, two loads, two adds, end.
            For Each title In {"Crash on save", "Crash on load"}
                Dim bug As ISyncObject = harness.Zalnetia().GetEmptySyncObject(Nothing)
                bug.SetFieldValue("Title", title)
                harness.Zalnetia().AddItem(bug)
            Next
            harness.Settings.UpdateSettingItem(harness.AppId, ProfileSyncSettings.CutOffSyncLogsAfterThisNumberOfRecords, "5", SettingsAccessLevel.Application)

            RunFirstPass(harness)

            Dim logs As List(Of ISyncLogsForRead) = harness.Logs()
            Assert.Equal(5, logs.Count)
            Assert.Contains(logs, Function(l) l.SyncAction = "End sync")
            Assert.DoesNotContain(logs, Function(l) l.SyncAction = "Start sync")
        End Using
    End Sub

End Class
