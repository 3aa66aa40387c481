' Wraps a Windows service, named by the ServiceName resource, in ServiceController calls that
' start it, stop it (by a custom command or by the standard stop control) and report whether it is
' running or stopped. Each operation gets a fresh controller from GetServiceObject and disposes it
' at the end of its Using block, so no controller is shared between calls. The start and stop
' methods first wait for the state they expect to leave, and report a service that is already in
' the target state as ServiceAlreadyStartedException or ServiceAlreadyStoppedException. A service
' that is not installed surfaces as ServiceNotFoundException.
Imports System.ServiceProcess
Imports brateRo.ConfigurationTool.Interfaces

Public Class ServiceUtils
    Implements IServiceUtils


    ''' <summary>
    ''' Custom control codes passed to ServiceController.ExecuteCommand; Windows accepts only 128 to
    ''' 255 for service-defined commands.
    ''' </summary>
    Private Enum ServiceCommands As Integer
        EndSync = 128
    End Enum

    ''' <summary>
    ''' Constructing a ServiceController does not contact the service manager, so reading
    ''' ServiceName forces the lookup and makes a missing service fail here rather than in a later
    ''' call. On failure the controller is disposed and the error is wrapped in
    ''' ServiceNotFoundException. On success the caller owns the returned controller and must
    ''' dispose it.
    ''' </summary>
    Public Function GetServiceObject() As ServiceController Implements IServiceUtils.GetServiceObject
        Dim sc As ServiceController = Nothing
        Try
            sc = New ServiceController(My.Resources.ServiceName)
            Dim sn As String = sc.ServiceName
        Catch ex As Exception
            If sc IsNot Nothing Then sc.Dispose()
            Throw New ServiceNotFoundException(String.Format("The service '{0}' was not found.", My.Resources.ServiceName), ex)
        End Try

        Return sc
    End Function

#Region "IServiceUtils"

    ''' <summary>
    ''' The four exception types below carry no extra data and differ only in type, so callers can
    ''' tell the failure cases apart with separate Catch clauses.
    ''' </summary>
    Public Class ServiceNotFoundException
        Inherits Exception
        Public Sub New()
        End Sub

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    Public Class ServiceAlreadyStoppedException
        Inherits Exception
        Public Sub New()
        End Sub

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    Public Class ServiceAlreadyStartedException
        Inherits Exception
        Public Sub New()
        End Sub

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    Public Class ServiceTimeOutException
        Inherits Exception
        Public Sub New()
        End Sub

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    ''' <summary>
    ''' Stops the service by sending the EndSync custom command rather than the standard stop
    ''' control, then waits for the Stopped state.
    ''' </summary>
    Public Sub StopService() Implements IServiceUtils.StopService
        Dim timeout As TimeSpan = New TimeSpan(0, 0, 5)
        Using sc As ServiceController = GetServiceObject()
            Try
                ' Waits up to 5 seconds for Running. If it times out, only a Stopped status is
                ' treated as an error; states such as StartPending fall through, and the command
                ' is still sent.
                sc.WaitForStatus(ServiceControllerStatus.Running, timeout)
            Catch ex As TimeoutException
                If sc.Status = ServiceControllerStatus.Stopped Then
                    Throw New ServiceAlreadyStoppedException()
                End If
            End Try
            sc.ExecuteCommand(ServiceCommands.EndSync)
            Try
                sc.WaitForStatus(ServiceControllerStatus.Stopped)
            Catch ex As TimeoutException
                Throw New ServiceTimeOutException()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Same precheck as StopService, but it uses the standard Stop control in place of the custom
    ''' command.
    ''' </summary>
    Public Sub ForceStopService() Implements IServiceUtils.ForceStopService
        Dim timeout As TimeSpan = New TimeSpan(0, 0, 5)
        Using sc As ServiceController = GetServiceObject()
            Try
                sc.WaitForStatus(ServiceControllerStatus.Running, timeout)
            Catch ex As TimeoutException
                If sc.Status = ServiceControllerStatus.Stopped Then
                    Throw New ServiceAlreadyStoppedException()
                End If
            End Try
            sc.[Stop]()
            sc.WaitForStatus(ServiceControllerStatus.Stopped)
        End Using
    End Sub

    Public Sub StartService() Implements IServiceUtils.StartService
        ' The 50-second limit is used for both waits: for a pending stop to finish, and for the
        ' service to reach Running after Start.
        Dim timeout As TimeSpan = New TimeSpan(0, 0, 50)
        Using sc As ServiceController = GetServiceObject()
            Try
                ' Lets a service that is still stopping finish first. After a timeout, only a
                ' Running status raises an error; any other state goes on to Start.
                sc.WaitForStatus(ServiceControllerStatus.Stopped, timeout)
            Catch ex As TimeoutException
                If sc.Status = ServiceControllerStatus.Running Then
                    Throw New ServiceAlreadyStartedException()
                End If
            End Try
            sc.Start()
            Try
                sc.WaitForStatus(ServiceControllerStatus.Running, timeout)
            Catch ex As TimeoutException
                Throw New ServiceTimeOutException()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Returns False both when the service is missing and when it is in any state other than
    ''' Running.
    ''' </summary>
    Public Function IsServiceRun() As Boolean Implements IServiceUtils.IsServiceRun
        Dim sc As ServiceController
        Try
            sc = GetServiceObject()
        Catch ex As Exception
            Return False
        End Try
        Using sc
            If sc.Status = ServiceControllerStatus.Running Then
                Return True
            Else
                Return False
            End If
        End Using

    End Function

    ''' <summary>
    ''' Also returns False for a missing service, so a False result here does not mean the service
    ''' is running.
    ''' </summary>
    Public Function IsServiceStopped() As Boolean Implements IServiceUtils.IsServiceStopped
        Dim sc As ServiceController

        Try
            sc = GetServiceObject()
        Catch ex As Exception
            Return False
        End Try

        Using sc
            If sc.Status = ServiceControllerStatus.Stopped Then
                Return True
            Else
                Return False
            End If
        End Using

    End Function

#End Region

End Class
