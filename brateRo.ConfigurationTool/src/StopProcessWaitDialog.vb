' Wait dialog whose background work asks the injected service utilities to stop the service,
' showing a stopping title once loaded.
Imports brateRo.ConfigurationTool.Interfaces

Public Class StopProcessWaitDialog
    Inherits WaitDialog

    Private ReadOnly m_serviceUtils As IServiceUtils

    Public Sub New(serviceUtils As IServiceUtils)
        m_serviceUtils = serviceUtils
    End Sub


    Protected Overrides Sub RunProcessLogic()
        m_serviceUtils.StopService()
    End Sub

    Protected Overrides Sub WaitStoppingLoaded()
        TitleMessage.Content = "Stopping the service..."
    End Sub
End Class
