Imports System.Data.SqlServerCe
Imports System.IO
Imports brateRo.Common.Managers

''' <summary>
''' The two databases of one test: copies of the empty SettingsDB.sdf and LogDB.sdf that the build
''' puts beside the binaries, in a folder of their own, opened through 004's classes the way the
''' Bootstrapper registers them (one SqlCeEngine shared by both providers, absolute paths).
''' </summary>
Public NotInheritable Class Databases
    Implements IDisposable

    Private ReadOnly m_folder As String

    Public ReadOnly Property SettingsPath As String
    Public ReadOnly Property LogPath As String
    Public ReadOnly Property SettingsAccess As ISettingsAccess
    Public ReadOnly Property SyncKeysAccess As ISyncKeysAccess
    Public ReadOnly Property LogAccess As ILogAccess

    Public Sub New()
        Dim strBinFolder As String = Path.GetDirectoryName(New Uri(GetType(Databases).Assembly.CodeBase).LocalPath)
        m_folder = Path.Combine(Path.GetTempPath(), "brateRo.Common.Tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(m_folder)
        SettingsPath = Path.Combine(m_folder, "SettingsDB.sdf")
        LogPath = Path.Combine(m_folder, "LogDB.sdf")
        File.Copy(Path.Combine(strBinFolder, "SettingsDB.sdf"), SettingsPath)
        File.Copy(Path.Combine(strBinFolder, "LogDB.sdf"), LogPath)

        Dim objEngine As New SqlCeEngine()
        Dim objSettingsDBProvider As New SettingsDBAccess(objEngine, "Data Source=" & SettingsPath)
        SettingsAccess = New NewSettingsAccess(objSettingsDBProvider)
        SyncKeysAccess = New NewSyncKeysAccess(objSettingsDBProvider)
        LogAccess = New NewLogAccess(New LogDBAccess(objEngine, "Data Source=" & LogPath))
    End Sub

    ''' <summary>
    ''' Adds an active profile and returns its id.
    ''' </summary>
    Public Function AddProfile(ByVal name As String) As Integer
        Return SettingsAccess.AddSyncApplicationItem(New Data.SyncApplications With {.Name = name, .Description = name & " profile", .IsActive = "Y"}).SyncApplicationId
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(m_folder, True)
    End Sub

End Class
