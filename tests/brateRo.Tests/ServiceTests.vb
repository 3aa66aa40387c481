Imports System.Threading

''' <summary>
''' SyncService as mono-service drives it: a pass on start for each active profile, and custom
''' command 128 (EndSync, sent by the configuration tool) ends the schedule and stops the service.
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

    <Fact>
    Public Sub StartRunsAPassForEachActiveProfileAndEndSyncStopsTheService()
        Using active As New SyncHarness(m_standIns, "Both"), inactive As New SyncHarness(m_standIns, "Both")
            Dim bug As ISyncObject = active.Zalnetia().GetEmptySyncObject(Nothing)
            bug.SetFieldValue("Title", "Crash on save")
            active.Zalnetia().AddItem(bug)
            Dim profile As ISyncApplications = inactive.Settings.GetApplications().Single(Function(a) a.SyncApplicationId = inactive.AppId)
            profile.IsActive = "N"
            inactive.Settings.UpdateSyncApplicationItem(profile)

            Dim service As New ControlledService()
            service.Start()
            Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
            Do Until active.Logs().Any(Function(l) l.SyncAction = "End sync") OrElse DateTime.Now > deadline
                Thread.Sleep(200)
            Loop
            Dim stopping As Task = Task.Run(Sub() service.Command(128))

            Assert.True(stopping.Wait(TimeSpan.FromSeconds(10)))
            Assert.True(service.Stopped)
            Assert.Single(active.Keys(-1))
            Assert.Empty(inactive.Logs())
        End Using
    End Sub

End Class
