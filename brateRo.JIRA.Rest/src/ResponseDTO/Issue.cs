/*
 * Holds an issue's id, key, self link, changelog and a dictionary of its field values keyed by
 * field name. The Attachments and Comments getters read typed entries out of Fields. Each getter
 * returns null when Fields is null, when the key is absent, or when the stored value is not of the
 * expected type. Comments also unwraps the IssueComments container to reach its list.
 */
using System;
using System.Collections.Generic;
using brateRo.JIRA.Rest.Deserialization;

namespace brateRo.JIRA.Rest.ResponseDTO
{
    public class Issue
    {
        #region Public Properties
        public string Id { get; set; }
        public string Key { get; set; }
        public string Self { get; set; }
        /// <summary>
        /// Each attribute pairs a key in Fields with a CLR type; the getters below cast the
        /// "attachment" and "comment" entries to the types declared here.
        /// </summary>
        [MultitypeDictionaryMapping("resolution", typeof(Resolution))]
        [MultitypeDictionaryMapping("assignee", typeof(User))]
        [MultitypeDictionaryMapping("reporter", typeof(User))]
        [MultitypeDictionaryMapping("versions", typeof(List<Version>))]
        [MultitypeDictionaryMapping("creator", typeof(User))]
        [MultitypeDictionaryMapping("status", typeof(Status))]
        [MultitypeDictionaryMapping("issuetype", typeof(IssueType))]
        [MultitypeDictionaryMapping("project", typeof(Project))]
        [MultitypeDictionaryMapping("components", typeof(List<Component>))]
        [MultitypeDictionaryMapping("priority", typeof(Priority))]
        [MultitypeDictionaryMapping("fixVersions", typeof(List<Version>))]
        [MultitypeDictionaryMapping("watches", typeof(Watches))]
        [MultitypeDictionaryMapping("subtasks", typeof(List<Issue>))]
        [MultitypeDictionaryMapping("attachment", typeof(List<Attachment>))]
        [MultitypeDictionaryMapping("comment", typeof(IssueComments))]
        public Dictionary<string, object> Fields { get; set; }
        public Changelog Changelog { get; set; }
        //Quick access to Attachments
        public List<Attachment> Attachments
        {
            get
            {
                if (Fields == null) return null;
                if (!Fields.ContainsKey("attachment")) return null;
                // The as cast yields null rather than throwing if the entry holds some other type,
                // such as raw unmapped data.
                return Fields["attachment"] as List<Attachment>;
            }
        }
        //Quick Access to Comments
        public List<Comment> Comments
        {
            get
            {
                if (Fields == null) return null;
                if (!Fields.ContainsKey("comment")) return null;
                var comments = Fields["comment"] as IssueComments;
                // The key can be present but hold a non-IssueComments value, so both the cast
                // result and the wrapper are checked before returning the list.
                return comments != null ? comments.Comments : null;  
            }
        }
        #endregion
    }
}
