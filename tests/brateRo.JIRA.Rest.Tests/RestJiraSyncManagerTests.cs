using System;
using System.Collections.Generic;
using System.Linq;
using System.Net;
using System.Text;
using brateRo.Common.Data;
using brateRo.Common.Exceptions;
using brateRo.Common.Interfaces;
using brateRo.Common.Interfaces.Data;
using brateRo.JIRA.Rest.Deserialization;
using Xunit;

namespace brateRo.JIRA.Rest.Tests
{
    /// <summary>
    /// The JIRA client against the stand-in, with hand-made settings, mappings, log and proxy.
    /// </summary>
    public class RestJiraSyncManagerTests : IClassFixture<JiraServerFixture>
    {
        private readonly JiraServerFixture _server;

        public RestJiraSyncManagerTests(JiraServerFixture server)
        {
            _server = server;
        }

        private RestJiraSyncManager Connect(string password = "admin")
        {
            var settings = new Settings
            {
                Values =
                {
                    { "JiraWSDLLink", _server.Url }, { "JiraLogin", "admin" }, { "JiraPassword", password }, { "JiraProjectPKey", "SYNC" },
                    { "EntityName", "Bug" }, { "LastUpdateField", "updated" }, { "CultureInfoName", "en-US" }
                }
            };
            var mappings = new Mappings
            {
                Fields =
                {
                    { "summary", "String" }, { "description", "RichText" }, { "priority", "Priority" }, { "status", "Status" },
                    { "customfield_10100", "Lookup" }, { "labels", "StringArray" }
                }
            };
            var deserializer = new JiraResponseDeserializer();
            var manager = new RestJiraSyncManager(settings, new Log(), mappings, new JiraConnectionFactory(deserializer), deserializer, new NoProxy());
            manager.Initialize(1);
            return manager;
        }

        private static ISyncObject Issue(RestJiraSyncManager jira, string summary, params string[] fields)
        {
            var item = jira.GetEmptySyncObject(null);
            item.SetFieldValue("summary", summary);
            for (var i = 0; i < fields.Length; i += 2)
                item.SetFieldValue(fields[i], fields[i + 1]);
            return item;
        }

        [Fact]
        public void IssuesAreAddedReadUpdatedFoundByDateAndDeleted()
        {
            var jira = Connect();
            var id = jira.AddItem(Issue(jira, "Login fails", "description", "<p>Steps  <i>below</i></p>", "priority", "2", "customfield_10100", "10201", "labels", "ui, login"));
            var others = new[] { jira.AddItem(Issue(jira, "Second")), jira.AddItem(Issue(jira, "Third")) };

            var item = jira.GetItem(id);
            Assert.Equal("Login fails", item.GetFieldValue("summary"));
            Assert.Equal("Steps below", item.GetFieldValue("description"));
            Assert.Equal("2", item.GetFieldValue("priority"));
            Assert.Equal("10201", item.GetFieldValue("customfield_10100"));
            Assert.Equal("ui, login", item.GetFieldValue("labels"));
            Assert.Equal("1", item.GetFieldValue("status"));
            Assert.StartsWith("SYNC-", item.GetFieldValue("issuekey"));
            Assert.InRange(item.DateUpdated, DateTimeOffset.UtcNow.AddMinutes(-1), DateTimeOffset.UtcNow.AddMinutes(1));

            // The server keeps its own time zone and pages by 2, so this also covers the date shift and paging.
            var changed = jira.GetItemsFromDate(DateTimeOffset.UtcNow.AddMinutes(-2)).Select(x => x.SyncObjectId).ToList();
            Assert.Subset(new HashSet<string>(changed), new HashSet<string>(others.Concat(new[] { id })));
            Assert.Empty(jira.GetItemsFromDate(DateTimeOffset.UtcNow.AddMinutes(2)));

            jira.UpdateItem(Issue(jira, "Login fails on Mono", "priority", "1", "status", "3"), id);
            var history = jira.GetItemHistory(id);
            Assert.Contains(history, h => h.FieldName == "summary" && h.OldValue == "Login fails" && h.NewValue == "Login fails on Mono");
            Assert.Contains(history, h => h.FieldName == "priority" && h.OldValue == "Medium" && h.NewValue == "High");
            Assert.Contains(history, h => h.FieldName == "status" && h.NewValue == "In Progress");
            Assert.DoesNotContain(history, h => h.FieldName == "description");

            jira.DeleteItem(others[0]);
            Assert.Equal(new[] { id, others[1] }, jira.GetExistingItemIdsFromList(new[] { id, others[0], others[1] }));
            Assert.Contains("jdoe", jira.GetUsers().Keys);
        }

        [Fact]
        public void CommentsAndAttachmentsAreAddedReadAndDeleted()
        {
            var jira = Connect();
            var issue = jira.GetItem(jira.AddItem(Issue(jira, "With children")));

            var note = jira.GetEmptySyncObject(null);
            note.SetFieldValue("Body", "<b>Looks</b> fixed");
            var comment = jira.AddChildItem(issue, note, 0);
            Assert.Equal("Looks fixed", jira.GetChildItem(comment.SyncObjectId, issue.SyncObjectId, 0).GetFieldValue("Body"));
            note.SetFieldValue("Body", "Fixed for good");
            Assert.Equal("Fixed for good", jira.UpdateChildItem(note, comment.SyncObjectId, issue.SyncObjectId, 0).GetFieldValue("Body"));
            Assert.Equal("admin", Assert.Single(jira.GetChildItemsForItem(issue, 0)).GetFieldValue("UpdateAuthor"));
            jira.DeleteChildItem(issue, comment, 0);
            Assert.Null(jira.GetChildItem(comment.SyncObjectId, issue.SyncObjectId, 0));

            var bytes = Encoding.UTF8.GetBytes("line 1\r\n\r\nline 3");
            var attachment = jira.AddAttachmentToItem(bytes, "log.txt", issue);
            Assert.Equal("log.txt", jira.GetChildItem(attachment.SyncObjectId, issue.SyncObjectId, 1).GetFieldValue("filename"));
            Assert.Equal(bytes.Length.ToString(), Assert.Single(jira.GetChildItemsForItem(issue, 1)).GetFieldValue("size"));
            Assert.Equal(bytes, jira.GetAttachmentData(attachment));
            jira.DeleteChildItem(issue, attachment, 1);
            Assert.Null(jira.GetChildItem(attachment.SyncObjectId, issue.SyncObjectId, 1));
        }

        [Fact]
        public void AWrongPasswordEndsInAnAuthenticationError()
        {
            var error = Assert.Throws<RestException>(() => Connect("wrong"));
            Assert.Contains("401", error.Message);
            Assert.Contains("wrong password", error.Message);
        }

        private class Settings : IJIRASettingsManager
        {
            public readonly Dictionary<string, string> Values = new Dictionary<string, string>();
            public int ApplicationId { get; private set; }
            public void Initialize(int appId) { ApplicationId = appId; }
            public string GetSettingValue(string settingName) { return Values[settingName]; }

            public IJiraWorkflowNodes[] GetJiraWorkflow()
            {
                return new IJiraWorkflowNodes[]
                {
                    new JiraWorkflowNodes { ArcId = "4", ArcName = "Start Progress", StartStatusId = "1", EndStatusId = "3" },
                    new JiraWorkflowNodes { ArcId = "5", ArcName = "Resolve Issue", StartStatusId = "3", EndStatusId = "5" }
                };
            }
        }

        private class Mappings : IToExternalMappingManager
        {
            public readonly Dictionary<string, string> Fields = new Dictionary<string, string>();
            public void Initialize(int appId) { }
            public Dictionary<string, string> GetExternalFieldsNameAndType() { return Fields; }
        }

        private class Log : ILogManager
        {
            public void WriteToLog(string message, string syncAction, string status, string internalPKValue, string externalPKValue) { Console.WriteLine(message); }
            public void WriteMessageToLog(string message, string syncAction, string status) { Console.WriteLine(message); }
            public List<ISyncLogs> GetErrorList() { return new List<ISyncLogs>(); }
        }

        private class NoProxy : IProxyManager
        {
            public IWebProxy GetProxy(ISettingsManager settingsManager) { return new WebProxy(); }
            public IWebProxy GetGlobalProxy() { return new WebProxy(); }
        }
    }
}
