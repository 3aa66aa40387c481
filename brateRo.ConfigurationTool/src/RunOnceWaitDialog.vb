' Wait dialog that runs one synchronization of the assigned profile and shows its own waiting
' text. RunProcessLogic needs Profile set first and gets the sync runner inside a lifetime scope
' that is disposed once Sync returns.
Imports SimpleInjector

Public Class RunOnceWaitDialog
    Inherits WaitDialog

    ''' <summary>
    ''' Gets or sets profile in which WebService config connecting
    ''' </summary>
    Public Property Profile As Common.Data.SyncApplications

    Public Sub New()
    End Sub


    Protected Overrides Sub RunProcessLogic()
        If Profile Is Nothing Then
            Throw New ArgumentException("Please set up Profile property")
        End If
        Using scope As Scope = ConfigurationToolApplication.GetLifetimeScope()
            Dim runner = ConfigurationToolApplication.GetInstance(Of SyncRunner)()
            runner.Application = Profile
            ' The callback passed to Sync ignores its argument.
            runner.Sync(Sub(s) Return)
        End Using
    End Sub


    Protected Overrides Sub WaitStoppingLoaded()
        TitleMessage.Content =
            Global.brateRo.ConfigurationTool.Resources.InformationMessages.WaitForswpSyncDotNETRunOnce
    End Sub
End Class
