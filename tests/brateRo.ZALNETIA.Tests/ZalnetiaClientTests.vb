Imports System.Net
Imports System.Net.Sockets

' The tests share the bin's SettingsDB.sdf and LogDB.sdf, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' NewSpSyncManager as the service reaches it: resolved for IQACSyncManager in a scope of the
''' Bootstrapper's container and initialised for a profile in the bin's SettingsDB whose ZALNETIA
''' settings point at the stand-in (stubs/ZalnetiaServer), started here as
''' `mono ZalnetiaServer.exe &lt;port&gt;`. Each test has its own stand-in and profile; the profile and
''' the log rows are removed at the end.
''' </summary>
Public Class ZalnetiaClientTests
    Implements IDisposable

    ''' <summary>
    ''' Started last in the constructor and killed first in Dispose.
    ''' </summary>
    Private ReadOnly m_server As Process
    Private ReadOnly m_container As Container
    Private ReadOnly m_settingsAccess As ISettingsAccess
    Private ReadOnly m_appId As Integer

    Public Sub New()
        Dim probe = New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()

        m_container = New Container()
        m_container.Options.DefaultScopedLifestyle = New ThreadScopedLifestyle()
        Bootstrapper.Bootstrapper.InitService(m_container, False)
        m_settingsAccess = m_container.GetInstance(Of ISettingsAccess)()

        ' The profile's direction (the log records it) and the ZALNETIA-level settings the
        ' configuration tool writes for a new profile.
        m_appId = m_settingsAccess.AddSyncApplicationItem(New SyncApplications With {.Name = "ZALNETIA stand-in", .Description = "ZALNETIA client tests", .IsActive = "Y"}).SyncApplicationId
        ' The direction is stored at Application level; the ZALNETIA settings below are stored at
        ' QAComplete level, and the tests update them at that same level.
        m_settingsAccess.InsertSettingItem(m_appId, ProfileSyncSettings.SyncDirection, "Both", SettingsAccessLevel.Application)
        Dim settings As New Dictionary(Of String, String) From {
            {ZALNETIASyncSettings.psWSWebReferenceUrl, "http://127.0.0.1:" & port & "/psws/psWS.asmx"},
            {ZALNETIASyncSettings.psWSAppCode, "brateRo-local"}, {ZALNETIASyncSettings.psWSPassCode, "local-pass"},
            {ZALNETIASyncSettings.psWSDeptId, "1"}, {ZALNETIASyncSettings.psWSProjId, "1"}, {ZALNETIASyncSettings.psWSUserId, "1"},
            {ZALNETIASyncSettings.EntityName, "Bugs"}, {ZALNETIASyncSettings.LastUpdateField, "DateUpdated"},
            {ZALNETIASyncSettings.CultureInfoName, "en-US"}, {ZALNETIASyncSettings.SyncManagerName, "ZALNETIA"},
            {ZALNETIASyncSettings.SyncingExternalMask, "https://[jira server host]/browse/{CustomX}"},
            {ZALNETIASyncSettings.SyncingBugTrackerName, "JIRA"},
            {ZALNETIASyncSettings.PKName, String.Empty}, {ZALNETIASyncSettings.WhereClause, String.Empty}}
        For Each setting In settings
            m_settingsAccess.InsertSettingItem(m_appId, setting.Key, setting.Value, SettingsAccessLevel.QAComplete)
        Next
        ' Each entry is internal field, external field, field type. The internal name serves as
        ' both key and name, and Title and Description are the fields Bug fills.
        For Each mapping In {({"Title", "summary", FieldType.StringType}), ({"Description", "description", FieldType.RichTextType}), ({"StatusCode", "status", FieldType.StatusType})}
            m_settingsAccess.InsertSyncMappingItem(New SyncMappings With {.SyncApplicationId = m_appId, .SyncDirection = "Both", .IsNoteMapping = False,
                .InternalFieldKey = mapping(0), .InternalFieldName = mapping(0), .FieldType = mapping(2), .ExternalFieldKey = mapping(1), .ExternalFieldName = mapping(1)})
        Next

        ' Started last, so a failure above leaves no server running.
        m_server = Process.Start(New ProcessStartInfo("mono", "ZalnetiaServer.exe " & port) With {
            .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory, .UseShellExecute = False, .RedirectStandardOutput = True})
        m_server.StandardOutput.ReadLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' WaitForExit makes sure the process is gone before the rows are cleaned up.
        m_server.Kill()
        m_server.WaitForExit()
        ' Mappings and settings are removed before the profile row they belong to.
        m_settingsAccess.DeleteMapping(m_appId)
        m_settingsAccess.DeleteSyncSettings(m_appId)
        m_settingsAccess.DeleteSyncApplication(m_appId)
        ' This project's LogDB holds only the rows its tests write.
        Dim logAccess = m_container.GetInstance(Of ILogAccess)()
        ' Passing the full record count to DeleteFromStart empties the log.
        logAccess.DeleteFromStart(logAccess.GetRecordsCount())
        m_container.Dispose()
    End Sub

    ''' <summary>
    ''' Inside a scope, as SyncRunner.Sync starts a pass: the profile's settings, then the ZALNETIA
    ''' manager.
    ''' </summary>
    Private Function NewManager() As IQACSyncManager
        ' Both are resolved in the caller's scope, so a setting changed before this call is what
        ' Initialize reads.
        m_container.GetInstance(Of IApplicationSettingsManager)().Initialize(m_appId)
        Dim manager = m_container.GetInstance(Of IQACSyncManager)()
        manager.Initialize(m_appId)
        Return manager
    End Function

    ''' <summary>
    ''' The originalId becomes the bug's external key: SynchronizedKeysAreTheLinkedBugs expects
    ''' "id&gt;101" for a bug made with "101" and no key for an empty one.
    ''' </summary>
    Private Shared Function Bug(manager As IQACSyncManager, originalId As String, title As String) As ISyncObject
        Dim item = manager.GetEmptySyncObject(originalId)
        item.SetFieldValue("Title", title)
        item.SetFieldValue("Description", "Steps")
        Return item
    End Function

    ''' <summary>
    ''' Without an external mask the strict XMLConditionGT template is sent, with one the
    ''' XMLConditionGtOrEquOrNull template. A Thai culture, whose calendar counts 543 years more,
    ''' must send the same date.
    ''' </summary>
    <Theory>
    <InlineData("", "en-US")>
    <InlineData("https://[jira server host]/browse/{CustomX}", "en-US")>
    <InlineData("", "th-TH")>
    Public Sub ItemsFromDateAreThoseChangedAfterIt(externalMask As String, culture As String)
        ' Changed before NewManager so the manager initialises with this mask.
        m_settingsAccess.UpdateSettingItem(m_appId, ZALNETIASyncSettings.SyncingExternalMask, externalMask, SettingsAccessLevel.QAComplete)
        Using ThreadScopedLifestyle.BeginScope(m_container)
            Dim manager = NewManager()
            manager.AddItem(Bug(manager, "101", "Older"))
            ' The sleeps put since strictly between the two adds, so only Newer's update time is
            ' after it.
            Threading.Thread.Sleep(50)
            Dim since = DateTimeOffset.Now
            Threading.Thread.Sleep(50)
            Dim newer = manager.AddItem(Bug(manager, "102", "Newer"))
            Dim current = Globalization.CultureInfo.CurrentCulture
            ' Only GetItemsFromDate runs under the test culture; with th-TH, a date formatted by
            ' that culture's calendar would be 543 years later and match nothing.
            Globalization.CultureInfo.CurrentCulture = New Globalization.CultureInfo(culture)
            Try
                Assert.Equal({newer}, manager.GetItemsFromDate(since).Select(Function(i) i.SyncObjectId))
            Finally
                Globalization.CultureInfo.CurrentCulture = current
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AddedBugIsReadBack()
        Using ThreadScopedLifestyle.BeginScope(m_container)
            Dim manager = NewManager()
            Dim id = manager.AddItem(Bug(manager, "101", "Crash on start"))

            Dim item = manager.GetItem(id)
            Assert.Equal({"Crash on start", "Steps"}, {item.GetFieldValue("Title"), item.GetFieldValue("Description")})
        End Using
    End Sub

    <Fact>
    Public Sub UpdatedFieldShowsInHistory()
        Using ThreadScopedLifestyle.BeginScope(m_container)
            Dim manager = NewManager()
            Dim id = manager.AddItem(Bug(manager, "101", "Crash"))

            ' The update reuses originalId "101" and changes only Title, so history holds exactly
            ' one change; Description stays "Steps".
            manager.UpdateItem(Bug(manager, "101", "Crash on start"), id)
            Assert.Equal("Crash on start", manager.GetItem(id).GetFieldValue("Title"))
            Dim change = manager.GetItemHistory(id).Single()
            Assert.Equal({"Title", "Crash", "Crash on start"}, {change.FieldName, change.OldValue, change.NewValue})
        End Using
    End Sub

    <Fact>
    Public Sub NoteIsAddedReadAndDeleted()
        Using ThreadScopedLifestyle.BeginScope(m_container)
            Dim manager = NewManager()
            Dim parent = manager.GetItem(manager.AddItem(Bug(manager, "101", "Crash")))
            ' A separate object from GetEmptySyncObject supplies the note text; AddChildItem
            ' attaches it under the parent.
            Dim source = manager.GetEmptySyncObject("7")
            source.SetFieldValue("Description", "A note")

            Dim note = manager.AddChildItem(parent, source, ChildEntityType.Notes)
            Assert.Equal("A note", manager.GetChildItem(note.SyncObjectId, parent.SyncObjectId, ChildEntityType.Notes).GetFieldValue("Description"))
            manager.DeleteChildItem(parent, note, ChildEntityType.Notes)
            Assert.Empty(manager.GetChildItemsForItem(parent, ChildEntityType.Notes))
        End Using
    End Sub

    <Fact>
    Public Sub AttachmentIsAddedReadAndDeleted()
        Using ThreadScopedLifestyle.BeginScope(m_container)
            Dim manager = NewManager()
            Dim parent = manager.GetItem(manager.AddItem(Bug(manager, "101", "Crash")))

            Dim attachment = manager.AddAttachmentToItem({1, 2, 3}, "logs/1.txt", parent)
            Assert.Equal("logs_1.txt", manager.GetChildItem(attachment.SyncObjectId, parent.SyncObjectId, ChildEntityType.Attachments).GetFieldValue("FileName"))
            Assert.Equal({CByte(1), CByte(2), CByte(3)}, manager.GetAttachmentData(attachment))
            manager.DeleteChildItem(parent, attachment, ChildEntityType.Attachments)
            Assert.Empty(manager.GetChildItemsForItem(parent, ChildEntityType.Attachments))
        End Using
    End Sub

    <Fact>
    Public Sub DeletedBugIsGone()
        Using ThreadScopedLifestyle.BeginScope(m_container)
            Dim manager = NewManager()
            Dim id = manager.AddItem(Bug(manager, "101", "Crash"))

            manager.DeleteItem(id)
            ' After deletion, reading the id fails with ZalnetiaException rather than returning an
            ' empty item.
            Assert.Throws(Of ZalnetiaException)(Function() manager.GetItem(id))
        End Using
    End Sub

    <Fact>
    Public Sub ExistingIdsAreThoseOnTheServer()
        Using ThreadScopedLifestyle.BeginScope(m_container)
            Dim manager = NewManager()
            Dim id = manager.AddItem(Bug(manager, "101", "Crash"))

            Assert.Equal({id}, manager.GetExistingItemIdsFromList({"0", id}))
        End Using
    End Sub

    <Fact>
    Public Sub SynchronizedKeysAreTheLinkedBugs()
        Using ThreadScopedLifestyle.BeginScope(m_container)
            Dim manager = NewManager()
            Dim linked = manager.AddItem(Bug(manager, "101", "From JIRA"))
            manager.AddItem(Bug(manager, String.Empty, "Not linked"))

            ' The bug added with an empty originalId has no external key, so it is not listed.
            Assert.Equal({linked & ">101"}, manager.GetSynchronizedKeys().Select(Function(k) k.InternalPKValue & ">" & k.ExternalPKValue))
        End Using
    End Sub

    <Fact>
    Public Sub WrongPassCodeEndsInZalnetiaException()
        ' The wrong pass code is stored before the scope opens, so the manager picks it up when it
        ' is initialised.
        m_settingsAccess.UpdateSettingItem(m_appId, ZALNETIASyncSettings.psWSPassCode, "wrong", SettingsAccessLevel.QAComplete)
        Using ThreadScopedLifestyle.BeginScope(m_container)
            ' The failure comes from NewManager itself, before any item call, with the server's
            ' message passed through.
            Dim failure = Assert.Throws(Of ZalnetiaException)(Function() NewManager())
            Assert.Equal("Invalid AppCode or PassCode.", failure.Message)
        End Using
    End Sub

End Class
