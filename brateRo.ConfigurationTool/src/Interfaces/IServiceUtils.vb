' Declares control of a Windows service via ServiceController: start, stop, forced stop and state
' queries.
Imports System.ServiceProcess

Namespace Interfaces

Public Interface IServiceUtils
    Function GetServiceObject() As ServiceController
    Sub StopService()
    Sub ForceStopService()
    Sub StartService()
    Function IsServiceRun() As Boolean
    Function IsServiceStopped() As Boolean
End Interface
End Namespace
