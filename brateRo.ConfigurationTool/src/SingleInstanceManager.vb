' Starts the configuration tool as a single-instance application. It uses the Visual Basic
' application framework for instance detection and hosts the WPF ConfigurationToolApplication
' inside OnStartup. A second launch does not open a new window: its command line is forwarded to
' the running instance, which activates its main window and passes the arguments to ProcessArgs.
Imports System.Linq
Imports System.ServiceProcess
Imports Microsoft.VisualBasic.ApplicationServices
Imports brateRo.Common.Exceptions

Public NotInheritable Class SingleInstanceManager
    Inherits WindowsFormsApplicationBase

    ''' <summary>
    ''' WPF windows require a single-threaded apartment on the startup thread.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main(args As String())
        Dim manager As New SingleInstanceManager()
        manager.Run(args)
    End Sub

    Public Sub New()
        ' Makes the base class detect a second launch and raise OnStartupNextInstance in the first
        ' process.
        IsSingleInstance = True
    End Sub

    Private m_App As ConfigurationToolApplication

    Public ReadOnly Property App As ConfigurationToolApplication
        Get
            Return m_App
        End Get
    End Property

    Protected Overrides Function OnStartup(e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) As Boolean
        m_App = New ConfigurationToolApplication
        ' Loads the application resources (button template, tab brushes) the windows use.
        m_App.InitializeComponent()
        ' Blocks until the WPF application exits. Returning False afterwards stops the base class
        ' from running its own Windows Forms message loop.
        m_App.Run()
        Return False
    End Function

    Protected Overrides Sub OnStartupNextInstance(eventArgs As StartupNextInstanceEventArgs)
        MyBase.OnStartupNextInstance(eventArgs)
        m_App.MainWindow.Activate()
        m_App.ProcessArgs(eventArgs.CommandLine.ToArray, False)
    End Sub
End Class
