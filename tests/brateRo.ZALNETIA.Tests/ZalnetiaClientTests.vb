Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' NewSpSyncManager over the WCF client against the ZALNETIA stand-in (stubs/ZalnetiaServer),
''' started here as `mono ZalnetiaServer.exe &lt;port&gt;`; profile settings and mappings come from
''' small fakes.
''' </summary>
Public Class ZalnetiaClientTests
    Implements IDisposable

    Private ReadOnly m_server As Process
    Private ReadOnly m_settings As Dictionary(Of String, String)

    Public Sub New()
        Dim probe = New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        m_server = Process.Start(New ProcessStartInfo("mono", "ZalnetiaServer.exe " & port) With {
            .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory, .UseShellExecute = False, .RedirectStandardOutput = True})
        m_server.StandardOutput.ReadLine()
        m_settings = New Dictionary(Of String, String) From {
            {"psWSWebReferenceUrl", "http://127.0.0.1:" & port & "/psws/psWS.asmx"}, {"psWSAppCode", "brateRo-local"},
            {"psWSPassCode", "local-pass"}, {"psWSDeptId", "1"}, {"psWSProjId", "1"}, {"psWSUserId", "1"},
            {"EntityName", "Bugs"}, {"LastUpdateField", "DateUpdated"}, {"CultureInfoName", "en-US"},
            {"Syncing-ExternalMask", ""}, {"Syncing-BugTrackerName", ""}}
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_server.Kill()
        m_server.WaitForExit()
    End Sub

    Private Function NewManager() As NewSpSyncManager
        Dim manager = New NewSpSyncManager(New FakeSettings(m_settings), New FakeMappings(), New FakeLog(), New ZALNETIASoapServiceFactory(), New FakeProxy())
        manager.Initialize(1)
        Return manager
    End Function

    Private Shared Function Bug(manager As NewSpSyncManager, originalId As String, title As String) As ISyncObject
        Dim item = manager.GetEmptySyncObject(originalId)
        item.SetFieldValue("Title", title)
        item.SetFieldValue("Description", "Steps")
        Return item
    End Function

    <Fact>
    Public Sub ManagerReadsAndWritesItemsNotesAndAttachments()
        Dim manager = NewManager()
        Dim first = manager.AddItem(Bug(manager, "101", "First"))
        Threading.Thread.Sleep(50)
        Dim since = DateTimeOffset.Now
        Threading.Thread.Sleep(50)
        Dim second = manager.AddItem(Bug(manager, "102", "Second"))

        Assert.Equal({second}, manager.GetItemsFromDate(since).Select(Function(i) i.SyncObjectId))
        Assert.Equal("Second", manager.GetItem(second).GetFieldValue("Title"))

        manager.UpdateItem(Bug(manager, "102", "Second, renamed"), second)
        Dim change = manager.GetItemHistory(second).Single()
        Assert.Equal({"Title", "Second", "Second, renamed"}, {change.FieldName, change.OldValue, change.NewValue})

        Dim parent = manager.GetItem(first)
        Dim noteSource = manager.GetEmptySyncObject("7")
        noteSource.SetFieldValue("Description", "A note")
        Dim note = manager.AddChildItem(parent, noteSource, 0)
        Assert.Equal("A note", manager.GetChildItem(note.SyncObjectId, first, 0).GetFieldValue("Description"))
        manager.DeleteChildItem(parent, note, 0)
        Assert.Empty(manager.GetChildItemsForItem(parent, 0))

        Dim attachment = manager.AddAttachmentToItem({1, 2, 3}, "logs/1.txt", parent)
        Assert.Equal("logs_1.txt", manager.GetChildItem(attachment.SyncObjectId, first, 1).GetFieldValue("FileName"))
        Assert.Equal({CByte(1), CByte(2), CByte(3)}, manager.GetAttachmentData(attachment))
        manager.DeleteChildItem(parent, attachment, 1)
        Assert.Empty(manager.GetChildItemsForItem(parent, 1))

        Assert.Equal({first & ">101", second & ">102"}, manager.GetSynchronizedKeys().Select(Function(k) k.InternalPKValue & ">" & k.ExternalPKValue))
        manager.DeleteItem(first)
        Assert.Equal({second}, manager.GetExistingItemIdsFromList({first, second}))
    End Sub

    <Fact>
    Public Sub WrongPassCodeEndsInZalnetiaException()
        m_settings("psWSPassCode") = "wrong"
        Dim failure = Assert.Throws(Of ZalnetiaException)(Function() NewManager())
        Assert.Equal("Invalid AppCode or PassCode.", failure.Message)
    End Sub

    Private Class FakeSettings
        Implements IQACompleteSettingsManager
        Private ReadOnly m_values As Dictionary(Of String, String)
        Public Sub New(values As Dictionary(Of String, String))
            m_values = values
        End Sub
        Public ReadOnly Property ApplicationId As Integer Implements ISettingsManager.ApplicationId
        Public Sub Initialize(appId As Integer) Implements IInitializableByAppId.Initialize
        End Sub
        Public Function GetSettingValue(settingName As String) As String Implements ISettingsManager.GetSettingValue
            Return m_values(settingName)
        End Function
    End Class

    Private Class FakeMappings
        Implements IToInternalMappingManager
        Public Sub Initialize(appId As Integer) Implements IInitializableByAppId.Initialize
        End Sub
        Public Function GetInternalFieldsNameAndType() As Dictionary(Of String, String) Implements IToInternalMappingManager.GetInternalFieldsNameAndType
            Return New Dictionary(Of String, String) From {{"Title", "String"}, {"Description", "RichText"}, {"StatusCode", "Lookup"}}
        End Function
    End Class

    Private Class FakeLog
        Implements ILogManager
        Public Sub WriteToLog(message As String, syncAction As String, status As String, internalPKValue As String, externalPKValue As String) Implements ILogManager.WriteToLog
        End Sub
        Public Sub WriteMessageToLog(message As String, syncAction As String, status As String) Implements ILogManager.WriteMessageToLog
        End Sub
        Public Function GetErrorList() As List(Of ISyncLogs) Implements ILogManager.GetErrorList
            Return New List(Of ISyncLogs)
        End Function
    End Class

    Private Class FakeProxy
        Implements IProxyManager
        Public Function GetProxy(settingsManager As ISettingsManager) As IWebProxy Implements IProxyManager.GetProxy
            Return Nothing
        End Function
        Public Function GetGlobalProxy() As IWebProxy Implements IProxyManager.GetGlobalProxy
            Return Nothing
        End Function
    End Class

End Class
