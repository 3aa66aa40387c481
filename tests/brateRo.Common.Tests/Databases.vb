Imports System.IO
Imports SimpleInjector
Imports SimpleInjector.Lifestyles

' Every test opens the same SettingsDB.sdf and LogDB.sdf beside the binaries, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The two databases of one test, reached as the background service reaches them: the empty
''' SettingsDB.sdf and LogDB.sdf the build made are copied over the ones beside the binaries, then a
''' container set up by Bootstrapper.InitService hands out the services that open them.
''' </summary>
Public NotInheritable Class Databases
    Implements IDisposable

    Public Shared ReadOnly BinFolder As String = Path.GetDirectoryName(New Uri(GetType(Databases).Assembly.CodeBase).LocalPath)

    Private ReadOnly m_container As New Container()

    Public ReadOnly Property SettingsPath As String = Path.Combine(BinFolder, "SettingsDB.sdf")
    Public ReadOnly Property LogPath As String = Path.Combine(BinFolder, "LogDB.sdf")
    Public ReadOnly Property SettingsAccess As ISettingsAccess
    Public ReadOnly Property SyncKeysAccess As ISyncKeysAccess
    Public ReadOnly Property LogAccess As ILogAccess

    Public Sub New()
        File.Copy(EmptyDatabase("SettingsDB.sdf"), SettingsPath, True)
        File.Copy(EmptyDatabase("LogDB.sdf"), LogPath, True)

        m_container.Options.DefaultScopedLifestyle = New ThreadScopedLifestyle()
        Bootstrapper.Bootstrapper.InitService(m_container, False)
        SettingsAccess = m_container.GetInstance(Of ISettingsAccess)()
        SyncKeysAccess = m_container.GetInstance(Of ISyncKeysAccess)()
        LogAccess = m_container.GetInstance(Of ILogAccess)()
    End Sub

    ''' <summary>
    ''' The path of an empty database as the build made it (under EmptyDatabases beside the binaries).
    ''' </summary>
    Public Shared Function EmptyDatabase(ByVal fileName As String) As String
        Return Path.Combine(BinFolder, "EmptyDatabases", fileName)
    End Function

    ''' <summary>
    ''' Adds an active profile and returns its id.
    ''' </summary>
    Public Function AddProfile(ByVal name As String) As Integer
        Return SettingsAccess.AddSyncApplicationItem(New Data.SyncApplications With {.Name = name, .Description = name & " profile", .IsActive = "Y"}).SyncApplicationId
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_container.Dispose()
    End Sub

End Class
