''' <summary>
''' SyncRunner.Sync through the Bootstrapper's container against the JIRA and ZALNETIA stand-ins.
''' </summary>
Public Class SyncPassTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test gets its own pair of servers,
    ''' stopped in Dispose.
    ''' </summary>
    Private ReadOnly m_standIns As New StandIns()

    Public Sub Dispose() Implements IDisposable.Dispose
        m_standIns.Dispose()
    End Sub

    ''' <summary>
    ''' Adds a ZALNETIA bug with the given title and priority code and a fixed description, and
    ''' returns the id AddItem gives it.
    ''' </summary>
    Private Shared Function Bug(zalnetia As IQACSyncManager, title As String, priority As String) As String
        Dim item As ISyncObject = zalnetia.GetEmptySyncObject(Nothing)
        item.SetFieldValue("Title", title)
        item.SetFieldValue("Description", "Steps to reproduce")
        item.SetFieldValue("PriorityCode", priority)
        Return zalnetia.AddItem(item)
    End Function

    ''' <summary>
    ''' Creates an issue with only summary and priority set, and returns the id AddItem gives it on
    ''' that server.
    ''' </summary>
    Private Shared Function Issue(jira As IRestJIRASyncManager, summary As String, priority As String) As String
        Dim item As ISyncObject = jira.GetEmptySyncObject(Nothing)
        item.SetFieldValue("summary", summary)
        item.SetFieldValue("priority", priority)
        Return jira.AddItem(item)
    End Function

    ''' <summary>
    ''' After one Both pass, the bug reaches JIRA with its mapped fields and the issue reaches
    ''' ZALNETIA, with priority translated through the lookup mapping in each direction.
    ''' </summary>
    <Fact>
    Public Sub PassBothWaysAddsItemsWithMappedFieldsAndWritesKeysLogAndDate()
        Using harness As New SyncHarness(m_standIns, "Both")
            Dim zalnetia = harness.Zalnetia()
            Dim jira = harness.Jira()
            Dim bugId As String = Bug(zalnetia, "Crash on save", "1-High")
            Dim issueId As String = Issue(jira, "Slow login", "3")

            harness.RunPass()

            ' Nothing posted means the pass sent nothing to the event log.
            Assert.Empty(harness.Posted)
            Dim keys = harness.Keys(ChildKeyType.NotAChild)
            ' One key row per item, each pairing a ZALNETIA id (InternalPKValue) with a JIRA id
            ' (ExternalPKValue).
            Assert.Equal(2, keys.Count)
            Dim jiraIssue = jira.GetItem(keys.Single(Function(k) k.InternalPKValue = bugId).ExternalPKValue)
            ' "1-High" on the bug becomes priority "1" on the issue, and the description is mapped
            ' as rich text.
            Assert.Equal({"Crash on save", "Steps to reproduce", "1"}, {jiraIssue.GetFieldValue("summary"), jiraIssue.GetFieldValue("description"), jiraIssue.GetFieldValue("priority")})
            Dim zalnetiaBug = zalnetia.GetItem(keys.Single(Function(k) k.ExternalPKValue = issueId).InternalPKValue)
            ' Priority "3" on the issue becomes "3-Low" on the bug.
            Assert.Equal({"Slow login", "3-Low"}, {zalnetiaBug.GetFieldValue("Title"), zalnetiaBug.GetFieldValue("PriorityCode")})

            Dim logs = harness.Logs()
            Assert.DoesNotContain(logs, Function(l) l.Status = "Failure")
            ' Exactly two adds succeeded, one in each direction.
            Assert.Equal(2, logs.Where(Function(l) l.SyncAction = "Add" AndAlso l.Status = "Success").Count())
            Assert.Contains(logs, Function(l) l.SyncAction = "End sync")
            ' A finished pass records when it began, whereas the failing pass in the last test
            ' leaves this empty.
            Assert.NotEmpty(harness.Setting(ProfileSyncSettings.DateOfLastBeginSync))
        End Using
    End Sub

    ''' <summary>
    ''' Bug A made in ZALNETIA and issue B made in JIRA, then the first pass; gives both ids of both.
    ''' </summary>
    Private Shared Function FirstPass(harness As SyncHarness, zalnetia As IQACSyncManager, jira As IRestJIRASyncManager) As (BugA As String, IssueA As String, BugB As String, IssueB As String)
        Dim bugA As String = Bug(zalnetia, "Crash on save", "1-High")
        Dim issueB As String = Issue(jira, "Slow login", "2")
        harness.RunPass()
        Dim keys = harness.Keys(ChildKeyType.NotAChild)
        ' A's JIRA id is found by its internal id and B's ZALNETIA id by its external id, so the
        ' tuple holds both sides of both items.
        Return (bugA, keys.Single(Function(k) k.InternalPKValue = bugA).ExternalPKValue, keys.Single(Function(k) k.ExternalPKValue = issueB).InternalPKValue, issueB)
    End Function

    <Fact>
    Public Sub ChangesOnEitherSideReachTheOtherOnTheNextPassAndBothSidesChangesAreMerged()
        Using harness As New SyncHarness(m_standIns, "Both")
            Dim zalnetia = harness.Zalnetia()
            Dim jira = harness.Jira()
            Dim ids = FirstPass(harness, zalnetia, jira)
            ' Edits closer than six seconds to the last sync count as made together with it.
            Threading.Thread.Sleep(6500)

            ' A changes on both sides, one field each, so the pass merges them; B changes in JIRA only.
            Dim bugA = zalnetia.GetItem(ids.BugA)
            ' A's title changes on the ZALNETIA side only.
            bugA.SetFieldValue("Title", "Crash on save as")
            zalnetia.UpdateItem(bugA, ids.BugA)
            ' Starts from an empty object for the issue's id and sets only priority, so this
            ' update carries that one field.
            Dim issueA = jira.GetEmptySyncObject(ids.IssueA)
            issueA.SetFieldValue("priority", "3")
            ' A now has a different field changed on each side, which the next pass must merge.
            jira.UpdateItem(issueA, ids.IssueA)
            Dim issueB = jira.GetEmptySyncObject(ids.IssueB)
            issueB.SetFieldValue("summary", "Slow login on Mondays")
            jira.UpdateItem(issueB, ids.IssueB)

            harness.RunPass()

            Assert.Empty(harness.Posted)
            bugA = zalnetia.GetItem(ids.BugA)
            ' Both sides of A end with the ZALNETIA title and the JIRA priority, "3", which is
            ' "3-Low" through the lookup.
            Assert.Equal({"Crash on save as", "3-Low"}, {bugA.GetFieldValue("Title"), bugA.GetFieldValue("PriorityCode")})
            issueA = jira.GetItem(ids.IssueA)
            Assert.Equal({"Crash on save as", "3"}, {issueA.GetFieldValue("summary"), issueA.GetFieldValue("priority")})
            ' B changed only in JIRA, so its new summary reaches the bug's Title.
            Assert.Equal("Slow login on Mondays", zalnetia.GetItem(ids.BugB).GetFieldValue("Title"))
            ' The merge of A is logged with Conflict status against its internal id.
            Assert.Contains(harness.Logs(), Function(l) l.Status = "Conflict" AndAlso l.InternalPKValue = ids.BugA)
            Assert.DoesNotContain(harness.Logs(), Function(l) l.Status = "Failure")
        End Using
    End Sub

    <Fact>
    Public Sub ItemDeletedOnEitherSideIsDeletedOnTheOther()
        Using harness As New SyncHarness(m_standIns, "Both")
            Dim zalnetia = harness.Zalnetia()
            Dim jira = harness.Jira()
            Dim ids = FirstPass(harness, zalnetia, jira)

            ' A is removed from ZALNETIA and B from JIRA, so the pass must delete each one's
            ' partner.
            zalnetia.DeleteItem(ids.BugA)
            jira.DeleteItem(ids.IssueB)
            harness.RunPass()

            ' GetExistingItemIdsFromList returns those given ids that still exist, so empty means
            ' the partner is gone.
            Assert.Empty(jira.GetExistingItemIdsFromList({ids.IssueA}))
            Assert.Empty(zalnetia.GetExistingItemIdsFromList({ids.BugB}))
            ' Deleting both pairs also removes both key rows.
            Assert.Empty(harness.Keys(ChildKeyType.NotAChild))
            ' Two successful Delete rows, one in each direction.
            Assert.Equal(2, harness.Logs().Where(Function(l) l.SyncAction = "Delete" AndAlso l.Status = "Success").Count())
        End Using
    End Sub

    <Fact>
    Public Sub AnUpdateWhoseReceiverItemIsGoneIsLoggedAsAFailure()
        ' ToInternal carries only JIRA to ZALNETIA, so the first pass creates a bug from the
        ' issue.
        Using harness As New SyncHarness(m_standIns, "ToInternal")
            Dim zalnetia = harness.Zalnetia()
            Dim jira = harness.Jira()
            Dim issueId As String = Issue(jira, "Slow login", "2")
            harness.RunPass()

            ' Deletes that bug, found through its key row, so the key now points at nothing on the
            ' ZALNETIA side.
            zalnetia.DeleteItem(Assert.Single(harness.Keys(ChildKeyType.NotAChild)).InternalPKValue)
            Dim changed = jira.GetEmptySyncObject(issueId)
            changed.SetFieldValue("summary", "Slow login on Mondays")
            jira.UpdateItem(changed, issueId)
            harness.RunPass()

            ' The update has no bug to land on, so it is logged as a failed Update against the
            ' issue's id.
            Assert.Contains(harness.Logs(), Function(l) l.SyncAction = "Update" AndAlso l.Status = "Failure" AndAlso l.ExternalPKValue = issueId)
        End Using
    End Sub

    <Fact>
    Public Sub NotesBecomeCommentsAndBackAndAttachmentsCross()
        Using harness As New SyncHarness(m_standIns, "Both")
            Dim zalnetia = harness.Zalnetia()
            Dim jira = harness.Jira()
            Dim ids = FirstPass(harness, zalnetia, jira)

            Dim note = zalnetia.GetEmptySyncObject(Nothing)
            ' A note keeps its text in Description on ZALNETIA and in Body on JIRA.
            note.SetFieldValue("Description", "Seen on build 12")
            zalnetia.AddChildItem(zalnetia.GetItem(ids.BugA), note, ChildKeyType.Note)
            ' The attachment's bytes are compared exactly after crossing.
            zalnetia.AddAttachmentToItem({1, 2, 3}, "crash.log", zalnetia.GetItem(ids.BugA))
            Dim comment = jira.GetEmptySyncObject(Nothing)
            comment.SetFieldValue("Body", "Only on Mondays")
            jira.AddChildItem(jira.GetItem(ids.IssueB), comment, ChildKeyType.Note)
            jira.AddAttachmentToItem({4, 5}, "login.har", jira.GetItem(ids.IssueB))
            ' This Both pass carries B's comment and attachment to ZALNETIA. A's note and
            ' attachment are checked after the next pass.
            harness.RunPass()
            Dim bugB = zalnetia.GetItem(ids.BugB)
            Assert.Equal("Only on Mondays", Assert.Single(zalnetia.GetChildItemsForItem(bugB, ChildKeyType.Note)).GetFieldValue("Description"))
            Dim fileB = Assert.Single(zalnetia.GetChildItemsForItem(bugB, ChildKeyType.Attachment))
            Assert.Equal("login.har", fileB.GetFieldValue("FileName"))
            Assert.Equal({CByte(4), CByte(5)}, zalnetia.GetAttachmentData(fileB))

            ' Both ways, the JIRA side goes first and the items it has just written are passed over on
            ' the way back, children too (JIRA finds changes by the minute, so here that is every item).
            harness.SetDirection("ToExternal")
            ' ToExternal carries A's note and attachment to JIRA.
            harness.RunPass()
            Dim issueA = jira.GetItem(ids.IssueA)
            Assert.Equal("Seen on build 12", Assert.Single(jira.GetChildItemsForItem(issueA, ChildKeyType.Note)).GetFieldValue("Body"))
            Dim fileA = Assert.Single(jira.GetChildItemsForItem(issueA, ChildKeyType.Attachment))
            ' The attachment's name field is "filename" on JIRA but "FileName" on ZALNETIA.
            Assert.Equal("crash.log", fileA.GetFieldValue("filename"))
            Assert.Equal({CByte(1), CByte(2), CByte(3)}, jira.GetAttachmentData(fileA))
            ' One key row per crossed note and per crossed attachment.
            Assert.Equal(2, harness.Keys(ChildKeyType.Note).Count)
            Assert.Equal(2, harness.Keys(ChildKeyType.Attachment).Count)
        End Using
    End Sub

    <Fact>
    Public Sub AStoppedServerEndsInAFailureRowAndAnErrorEmail()
        Using harness As New SyncHarness(m_standIns, "Both"), smtp As New SmtpListener()
            ' With JIRA stopped, the pass cannot reach one of its two sides.
            m_standIns.StopJira()
            harness.RunPass()

            ' Exactly one Failure row is written for the stopped server.
            Assert.Single(harness.Logs(), Function(l) l.Status = "Failure")
            ' The failure also reaches the event-log callback.
            Assert.NotEmpty(harness.Posted)
            Dim mail As String = Assert.Single(smtp.Messages)
            ' The mail goes to the EmailTo value the harness set.
            Assert.Contains("To: admin@localhost", mail)
            Assert.Contains("JIRA did not answer", mail)
            ' The harness wrote this setting empty, and the failed pass leaves it that way.
            Assert.Equal("", harness.Setting(ProfileSyncSettings.DateOfLastBeginSync))
        End Using
    End Sub

End Class
