/*
 * Integration tests that drive the JIRA sync client, resolved from the Bootstrapper's container,
 * against the local server process that JiraServerFixture starts. JiraProfileFixture is built once
 * for the test class and shared by its tests: it writes two application profiles into the settings
 * database, and each test opens a thread scope, calls Connect to initialise the settings manager
 * and the client for one profile, then works on issues, comments or attachments and checks what
 * comes back. Disposing the fixture deletes both profiles' rows, clears the log and stops the
 * server.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using brateRo.Common.Data;
using brateRo.Common.Exceptions;
using brateRo.Common.Interfaces;
using brateRo.Common.Interfaces.Constants;
using brateRo.Common.Interfaces.Data;
using SimpleInjector;
using SimpleInjector.Lifestyles;
using Xunit;
using SettingsAccessLevel = brateRo.Common.Interfaces.Constants.SettingsAccessLevel;
using SyncDirections = brateRo.Common.Interfaces.Constants.SyncDirections;

// The tests share SettingsDB.sdf and LogDB.sdf beside the binaries.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace brateRo.JIRA.Rest.Tests
{
    /// <summary>
    /// What the tests share: the JIRA stand-in, a container built by the Bootstrapper as the service
    /// builds it, and two profiles in the SettingsDB beside the tests whose JIRA settings point at the
    /// stand-in, one with a wrong password. Disposing removes the profiles and the log they left.
    /// </summary>
    public sealed class JiraProfileFixture : IDisposable
    {
        /// <summary>
        /// A field initializer runs before the constructor body, so the server is already listening
        /// when AddProfile reads its Url; if it fails to start, no fixture is built.
        /// </summary>
        private readonly JiraServerFixture _server = new JiraServerFixture();

        public JiraProfileFixture()
        {
            try
            {
                Container = new Container();
                // Every test resolves its managers inside a ThreadScopedLifestyle scope, so that
                // lifestyle is made the container's default before InitService registers the
                // services.
                Container.Options.DefaultScopedLifestyle = new ThreadScopedLifestyle();
                Bootstrapper.Bootstrapper.InitService(Container, false);
                // The two profiles differ only in name and JiraPassword; only
                // AWrongPasswordEndsInAnAuthenticationError connects with the second.
                AppId = AddProfile("JIRA stand-in", "admin");
                WrongPasswordAppId = AddProfile("JIRA stand-in, wrong password", "wrong");
            }
            catch
            {
                // xunit disposes no fixture whose constructor failed; the stand-in must not outlive it.
                _server.Dispose();
                // Rethrowing keeps the original exception, so xunit reports why the fixture
                // failed.
                throw;
            }
        }

        public Container Container { get; private set; }
        public int AppId { get; private set; }
        public int WrongPasswordAppId { get; private set; }

        /// <summary>
        /// Writes one complete profile and returns its new SyncApplicationId: the application row,
        /// its sync direction, the JIRA connection settings, seven field mappings and three
        /// workflow arcs, all keyed by that id.
        /// </summary>
        private int AddProfile(string name, string password)
        {
            var settings = Container.GetInstance<ISettingsAccess>();
            var appId = settings.AddSyncApplicationItem(new SyncApplications { Name = name, Description = name, IsActive = "Y" }).SyncApplicationId;
            settings.InsertSettingItem(appId, "SyncDirection", SyncDirections.ToExternal, SettingsAccessLevel.Application);
            var jiraSettings = new Dictionary<string, string>
            {
                { "SyncManagerName", "JIRA" }, { "JiraWSDLLink", _server.Url }, { "JiraLogin", "admin" }, { "JiraPassword", password },
                { "JiraProjectPKey", "SYNC" }, { "EntityName", "Bug" }, { "LastUpdateField", "updated" }, { "CultureInfoName", "en-US" }
            };
            foreach (var setting in jiraSettings)
                settings.InsertSettingItem(appId, setting.Key, setting.Value, SettingsAccessLevel.JIRA);
            // Internal field, JIRA field, type.
            foreach (var mapping in new[] { "Title summary String", "Description description RichText", "Priority priority Priority", "Status status Status", "Severity customfield_10100 Lookup", "Tags labels StringArray", "FixedOn customfield_10102 DateTime" })
            {
                // Each entry is split on single spaces, so it must hold exactly three words.
                // "Severity customfield_10100 Lookup" gives the internal key Severity, the JIRA
                // field customfield_10100 and the type Lookup. Key and name are set to the same
                // word on both sides.
                var parts = mapping.Split(' ');
                settings.InsertSyncMappingItem(new SyncMappings { SyncApplicationId = appId, SyncDirection = SyncDirections.ToBoth, InternalFieldKey = parts[0], InternalFieldName = parts[0], ExternalFieldKey = parts[1], ExternalFieldName = parts[1], FieldType = parts[2] });
            }
            // From status 1 there are two arcs: arc 4 to status 3 and arc 5 to status 5. From
            // status 3, arc 5 leads to status 5. The update tests move issues 1 to 3 and 3 to 5
            // along these arcs.
            settings.SaveWorkflowNodes(appId, new[]
            {
                new JiraWorkflowNodes { SyncApplicationId = appId, StartNodeId = "1", ArcId = "4", ArcName = "Start Progress", EndNodeId = "3", StartStatusId = "1", EndStatusId = "3" },
                new JiraWorkflowNodes { SyncApplicationId = appId, StartNodeId = "1", ArcId = "5", ArcName = "Resolve Issue", EndNodeId = "5", StartStatusId = "1", EndStatusId = "5" },
                new JiraWorkflowNodes { SyncApplicationId = appId, StartNodeId = "3", ArcId = "5", ArcName = "Resolve Issue", EndNodeId = "5", StartStatusId = "3", EndStatusId = "5" }
            });
            return appId;
        }

        /// <summary>
        /// Initialises the profile's managers in the current scope, as a sync pass does, and returns
        /// the JIRA client.
        /// </summary>
        public IRestJIRASyncManager Connect(int appId)
        {
            // The settings manager is initialised for the profile before the client, in the order
            // a sync pass uses. Every test calls Connect inside a scope it opened on Container.
            Container.GetInstance<IApplicationSettingsManager>().Initialize(appId);
            var jira = Container.GetInstance<IRestJIRASyncManager>();
            // For the wrong-password profile, Connect ends in a RestException, as the last test
            // expects.
            jira.Initialize(appId);
            return jira;
        }

        public void Dispose()
        {
            // Rows that hang off an application are deleted before the application row itself, for
            // each of the two profiles.
            var settings = Container.GetInstance<ISettingsAccess>();
            foreach (var appId in new[] { AppId, WrongPasswordAppId })
            {
                settings.DeleteJiraWorkflowNodes(appId);
                settings.DeleteMapping(appId);
                settings.DeleteSyncSettings(appId);
                settings.DeleteSyncApplication(appId);
            }
            var log = Container.GetInstance<ILogAccess>();
            // DeleteFromStart is given the count that GetRecordsCount reports at this moment, so
            // every record counted then is removed from the start of the log.
            log.DeleteFromStart(log.GetRecordsCount());
            // The container is disposed before the server is stopped.
            Container.Dispose();
            _server.Dispose();
        }
    }

    /// <summary>
    /// The JIRA client resolved from the Bootstrapper's container for a profile that points at the
    /// stand-in.
    /// </summary>
    public class RestJiraSyncManagerTests : IClassFixture<JiraProfileFixture>
    {
        private readonly JiraProfileFixture _profile;

        /// <summary>
        /// xunit passes the one JiraProfileFixture instance to every test of this class, so issues
        /// made by one test stay on the server for the others.
        /// </summary>
        public RestJiraSyncManagerTests(JiraProfileFixture profile)
        {
            _profile = profile;
        }

        /// <summary>
        /// The fields are pairs of a JIRA field name and its value, such as "priority", "2". An odd
        /// count makes the last fields[i + 1] read past the end and throw.
        /// </summary>
        private static ISyncObject Issue(IRestJIRASyncManager jira, string summary, params string[] fields)
        {
            var item = jira.GetEmptySyncObject(null);
            item.SetFieldValue("summary", summary);
            for (var i = 0; i < fields.Length; i += 2)
                item.SetFieldValue(fields[i], fields[i + 1]);
            return item;
        }

        [Fact]
        public void IssuesChangedAfterADateAreFoundAndOlderOnesAreNot()
        {
            using (ThreadScopedLifestyle.BeginScope(_profile.Container))
            {
                var jira = _profile.Connect(_profile.AppId);
                // JQL dates go to the minute, so the dates lie a minute either side of the changes,
                // on the stand-in's clock, which keeps another time zone. Three issues take two pages.
                var before = jira.GetServerTime().AddMinutes(-1);
                var ids = new[] { jira.AddItem(Issue(jira, "First")), jira.AddItem(Issue(jira, "Second")), jira.AddItem(Issue(jira, "Third")) };
                var after = jira.GetServerTime().AddMinutes(1);

                // Other tests add issues to the same server, so the ids found from before must
                // include the three new ids, not equal them.
                Assert.Subset(new HashSet<string>(jira.GetItemsFromDate(before).Select(x => x.SyncObjectId)), new HashSet<string>(ids));
                // After is a minute past the last change, so none of the three ids may come back.
                Assert.Empty(jira.GetItemsFromDate(after).Select(x => x.SyncObjectId).Intersect(ids));
            }
        }

        [Fact]
        public void AnAddedIssueIsReadBackWithItsMappedFields()
        {
            using (ThreadScopedLifestyle.BeginScope(_profile.Container))
            {
                var jira = _profile.Connect(_profile.AppId);
                // The description goes in as HTML and the labels as one comma-separated string.
                var item = jira.GetItem(jira.AddItem(Issue(jira, "Login fails", "description", "<p>Steps  <i>below</i></p>", "priority", "2", "customfield_10100", "10201", "labels", "ui, login")));

                Assert.Equal("Login fails", item.GetFieldValue("summary"));
                // The tags are dropped and the double space becomes one.
                Assert.Equal("Steps below", item.GetFieldValue("description"));
                Assert.Equal("2", item.GetFieldValue("priority"));
                Assert.Equal("10201", item.GetFieldValue("customfield_10100"));
                Assert.Equal("ui, login", item.GetFieldValue("labels"));
                // No status was sent, so the new issue is in status 1, which the history test
                // names "Open".
                Assert.Equal("1", item.GetFieldValue("status"));
                Assert.StartsWith("SYNC-", item.GetFieldValue("issuekey"));
                // DateTimeOffset values compare by instant, so the server keeping another time
                // zone does not move this range.
                Assert.InRange(item.DateUpdated, DateTimeOffset.UtcNow.AddMinutes(-1), DateTimeOffset.UtcNow.AddMinutes(1));
            }
        }

        /// <summary>
        /// A Thai culture, whose calendar counts 543 years more, must send a date field's year as it is.
        /// </summary>
        [Fact]
        public void ADateFieldKeepsItsYearInAThaiCulture()
        {
            using (ThreadScopedLifestyle.BeginScope(_profile.Container))
            {
                var jira = _profile.Connect(_profile.AppId);
                var current = System.Globalization.CultureInfo.CurrentCulture;
                // The culture is switched only after Connect, so only AddItem and GetItem run
                // under th-TH.
                System.Globalization.CultureInfo.CurrentCulture = new System.Globalization.CultureInfo("th-TH");
                try
                {
                    var item = jira.GetItem(jira.AddItem(Issue(jira, "Fixed in time", "customfield_10102", "2024/01/02 03:04:05.000")));

                    // Under the Buddhist calendar, 2024 would be formatted as 2567 (2024 + 543),
                    // so this equality shows the year was written as sent.
                    Assert.Equal("2024/01/02 03:04:05.000", item.GetFieldValue("customfield_10102"));
                }
                finally
                {
                    // Restoring the culture in finally keeps th-TH from leaking into later tests
                    // on the same thread, even when the assert fails.
                    System.Globalization.CultureInfo.CurrentCulture = current;
                }
            }
        }

        [Fact]
        public void AnUpdateShowsInTheItemHistory()
        {
            using (ThreadScopedLifestyle.BeginScope(_profile.Container))
            {
                var jira = _profile.Connect(_profile.AppId);
                var id = jira.AddItem(Issue(jira, "Login fails", "description", "Steps", "priority", "2"));

                // The status moves along the profile's workflow.
                jira.UpdateItem(Issue(jira, "Login fails on Mono", "priority", "1", "status", "3"), id);

                var history = jira.GetItemHistory(id);
                Assert.Contains(history, h => h.FieldName == "summary" && h.OldValue == "Login fails" && h.NewValue == "Login fails on Mono");
                // The update sends priority 1 over 2 and status 3 over 1, and the history reports
                // them by name: Medium to High, and Open to In Progress.
                Assert.Contains(history, h => h.FieldName == "priority" && h.OldValue == "Medium" && h.NewValue == "High");
                Assert.Contains(history, h => h.FieldName == "status" && h.OldValue == "Open" && h.NewValue == "In Progress");
                // The update sets no description, so no description entry may appear in the
                // history.
                Assert.DoesNotContain(history, h => h.FieldName == "description");
            }
        }

        [Fact]
        public void AnIssueInProgressIsResolved()
        {
            using (ThreadScopedLifestyle.BeginScope(_profile.Container))
            {
                var jira = _profile.Connect(_profile.AppId);
                var id = jira.AddItem(Issue(jira, "Login fails"));
                // Moving to status 3 first makes the next update take the arc from 3 to 5.
                jira.UpdateItem(Issue(jira, "Login fails", "status", "3"), id);

                // Open, which no arc leads to, also has an arc to Resolved.
                jira.UpdateItem(Issue(jira, "Login fails", "status", "5", "resolution", "1"), id);

                Assert.Contains(jira.GetItemHistory(id), h => h.FieldName == "status" && h.OldValue == "In Progress" && h.NewValue == "Resolved");
            }
        }

        [Fact]
        public void AnUpdateThatJiraRefusesFails()
        {
            using (ThreadScopedLifestyle.BeginScope(_profile.Container))
            {
                var jira = _profile.Connect(_profile.AppId);
                var id = jira.AddItem(Issue(jira, "Duplicate"));
                jira.DeleteItem(id);

                // JIRA answers the edit of an issue it no longer holds with 404.
                Assert.Throws<Exception>(() => jira.UpdateItem(Issue(jira, "Duplicate, edited"), id));
            }
        }

        [Fact]
        public void CommentsAreAddedReadAndDeleted()
        {
            using (ThreadScopedLifestyle.BeginScope(_profile.Container))
            {
                var jira = _profile.Connect(_profile.AppId);
                var issue = jira.GetItem(jira.AddItem(Issue(jira, "With a comment")));

                // A comment is built from an empty sync object whose Body field carries its HTML
                // text, which comes back with the tags stripped.
                var note = jira.GetEmptySyncObject(null);
                note.SetFieldValue("Body", "<b>Looks</b> fixed");
                var comment = jira.AddChildItem(issue, note, ChildKeyType.Note);
                Assert.Equal("Looks fixed", jira.GetChildItem(comment.SyncObjectId, issue.SyncObjectId, ChildKeyType.Note).GetFieldValue("Body"));
                note.SetFieldValue("Body", "Fixed for good");
                // UpdateChildItem returns the updated comment, so its Body is read straight from
                // the result.
                Assert.Equal("Fixed for good", jira.UpdateChildItem(note, comment.SyncObjectId, issue.SyncObjectId, ChildKeyType.Note).GetFieldValue("Body"));
                // Assert.Single also checks that the issue holds exactly one comment.
                Assert.Equal("admin", Assert.Single(jira.GetChildItemsForItem(issue, ChildKeyType.Note)).GetFieldValue("UpdateAuthor"));

                jira.DeleteChildItem(issue, comment, ChildKeyType.Note);
                // A deleted comment is read back as null, not as an exception.
                Assert.Null(jira.GetChildItem(comment.SyncObjectId, issue.SyncObjectId, ChildKeyType.Note));
            }
        }

        [Fact]
        public void AttachmentsAreAddedReadAndDeleted()
        {
            using (ThreadScopedLifestyle.BeginScope(_profile.Container))
            {
                var jira = _profile.Connect(_profile.AppId);
                var issue = jira.GetItem(jira.AddItem(Issue(jira, "With an attachment")));

                // The text holds CRLF line ends and a blank line, and the bytes read back must
                // match exactly.
                var bytes = Encoding.UTF8.GetBytes("line 1\r\n\r\nline 3");
                var attachment = jira.AddAttachmentToItem(bytes, "log.txt", issue);
                Assert.Equal("log.txt", jira.GetChildItem(attachment.SyncObjectId, issue.SyncObjectId, ChildKeyType.Attachment).GetFieldValue("filename"));
                // Size is the byte count as text: 6 + 2 + 2 + 6 gives "16".
                Assert.Equal(bytes.Length.ToString(), Assert.Single(jira.GetChildItemsForItem(issue, ChildKeyType.Attachment)).GetFieldValue("size"));
                Assert.Equal(bytes, jira.GetAttachmentData(attachment));

                jira.DeleteChildItem(issue, attachment, ChildKeyType.Attachment);
                Assert.Null(jira.GetChildItem(attachment.SyncObjectId, issue.SyncObjectId, ChildKeyType.Attachment));
            }
        }

        [Fact]
        public void ADeletedIssueIsGone()
        {
            using (ThreadScopedLifestyle.BeginScope(_profile.Container))
            {
                var jira = _profile.Connect(_profile.AppId);
                var deleted = jira.AddItem(Issue(jira, "Duplicate"));
                var kept = jira.AddItem(Issue(jira, "Original"));

                jira.DeleteItem(deleted);

                // Only the ids still on the server come back, so the list of two shrinks to kept.
                Assert.Equal(new[] { kept }, jira.GetExistingItemIdsFromList(new[] { deleted, kept }));
            }
        }

        [Fact]
        public void AssignableUsersAreListed()
        {
            using (ThreadScopedLifestyle.BeginScope(_profile.Container))
            {
                // GetUsers returns a dictionary that maps each login to its display name.
                Assert.Equal("John Doe", _profile.Connect(_profile.AppId).GetUsers()["jdoe"]);
            }
        }

        [Fact]
        public void AWrongPasswordEndsInAnAuthenticationError()
        {
            using (ThreadScopedLifestyle.BeginScope(_profile.Container))
            {
                // The error is raised inside Connect, and its message carries both the 401 status
                // code and the server's "wrong password" text.
                var error = Assert.Throws<RestException>(() => _profile.Connect(_profile.WrongPasswordAppId));
                Assert.Contains("401", error.Message);
                Assert.Contains("wrong password", error.Message);
            }
        }
    }
}
