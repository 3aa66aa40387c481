Option Explicit On
Option Strict On
Option Infer Off

Imports System.Windows
Imports SimpleInjector.Lifestyles
Imports brateRo.ConfigurationTool.Interfaces
Imports brateRo.Common.Interfaces.Data
Imports brateRo.Common.Interfaces
Imports SimpleInjector
Imports brateRo.Bootstrapper

Public Class ConfigurationToolApplication
  Inherits System.Windows.Application

  Public ReadOnly Property ConfigurationToolWindow As MainWindow
    Get
      Return m_ConfigurationToolWindow
    End Get
  End Property

  Private m_ConfigurationToolWindow As MainWindow

  ''' <summary>
  ''' Set once by Bootstrap. GetInstance before startup would fail on Nothing.
  ''' </summary>
  Private Shared m_Container As Container

  Protected Overrides Sub OnStartup(e As StartupEventArgs)
    MyBase.OnStartup(e)

    ' Must run before any GetInstance call, which needs the container.
    Bootstrap()

    m_ConfigurationToolWindow = GetInstance(Of MainWindow)()

    ProcessArgs(e.Args, True)

    ConfigurationToolWindow.Show()

    ' Enable statistics
    Dim statistics As IStatistics = GetInstance(Of IStatistics)()
    ' Counters are turned on only after the window has been shown.
    statistics.EnableCounters(True)
  End Sub

  Protected Overrides Sub OnExit(e As ExitEventArgs)
    MyBase.OnExit(e)

    ' Send statistical data
    Dim statistics As IStatistics = GetInstance(Of IStatistics)()
    statistics.SendCounterInfo()
  End Sub

  Public Sub ProcessArgs(args As String(), firstInstance As Boolean)

  End Sub

  Private Shared Sub Bootstrap()
    ' Create the SimpleInjector container.
    Dim diContainer As New Container()
    diContainer.Options.DefaultScopedLifestyle = New ThreadScopedLifestyle()

    ' Register your types, for instance:
    diContainer.RegisterSingleton(Of IApplicationSettingsData, ApplicationSettingsData)()
    ' RegisterSingleton shares one instance for the container's lifetime.
    diContainer.RegisterSingleton(Of IServiceUtils, ServiceUtils)()

    ' Register global types / wire-up
    Bootstrapper.Bootstrapper.InitConfigTool(diContainer, False)

    ' Register per-scope types
    diContainer.Register(Of IProfileSettingsData, ProfileSettingsData)(Lifestyle.Scoped)
    ' Transient, so each resolve creates a new MappingFields.
    diContainer.Register(Of IMappingFields, MappingFields)()

    ' Builds every registration now, so a wiring error throws at startup rather than on first
    ' use. It must follow all registrations.
    diContainer.Verify()

    ' Store the container for use by Window classes. 
    m_Container = diContainer
  End Sub


  ''' <summary>
  ''' Gets the instance.
  ''' </summary>
  ''' <typeparam name="TClass">The type of the class.</typeparam>
  ''' <returns></returns>
  <System.Diagnostics.DebuggerStepThrough()>
  Public Shared Function GetInstance(Of TClass As Class)() As TClass
    ' Simply resolve the dependency.
    Return m_Container.GetInstance(Of TClass)()
  End Function

  ''' <summary>
  ''' Gets the lifetime scope.
  ''' </summary>
  ''' <returns></returns>
  <System.Diagnostics.DebuggerStepThrough()>
  Public Shared Function GetLifetimeScope() As Scope
    ' Lifetime-scoped types such as IProfileSettingsData resolve only inside an active scope.
    ' The caller disposes the returned scope to end it.
    Return ThreadScopedLifestyle.BeginScope(m_Container)
  End Function
End Class
