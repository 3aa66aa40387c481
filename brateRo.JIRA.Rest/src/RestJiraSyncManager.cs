/*
 * Connects a synchronization engine to a JIRA server through its REST API, turning issues,
 * comments and attachments into ISyncObject instances and turning sync objects back into JSON
 * request bodies. Initialize must run before anything else. It loads settings and field mappings,
 * builds the RestSharp client, records the server's time offset, and caches the JIRA field list
 * and the create-metadata for the current project and issue type, and almost every other method
 * reads that state. Reads convert each JIRA field to a string according to the mapping type
 * configured for it. Writes parse those strings back into the shapes JIRA expects and first check
 * each field against the cached metadata. A status change is not sent as a field edit but as a
 * chain of workflow transitions, found by a breadth-first search over the configured workflow
 * arcs.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Diagnostics;
using System.Globalization;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Text;
using System.Text.RegularExpressions;
using brateRo.Common.Data;
using brateRo.Common.Exceptions;
using brateRo.Common.Interfaces;
using brateRo.Common.Interfaces.Constants;
using brateRo.Common.Interfaces.Data;
using brateRo.JIRA.Rest.Exceptions;
using brateRo.JIRA.Rest.Extensions;
using brateRo.JIRA.Rest.ResponseDTO;
using RestSharp;
using RestSharp.Deserializers;
using RestSharp.Serializers;

namespace brateRo.JIRA.Rest
{
    /// <summary>
    /// State that Initialize sets is kept in instance fields and reused by later calls. The field
    /// list and the per-project metadata cache are also kept when Initialize runs again for another
    /// app, project or issue type.
    /// </summary>
    public class RestJiraSyncManager : IRestJIRASyncManager
    {
        #region Private Fields & Properties

        /// <summary>
        /// Injected collaborators. Only Initialize calls their Initialize methods, so they are not
        /// usable through this class before it runs.
        /// </summary>
        private readonly IJIRASettingsManager _settingsManager;
        private readonly ILogManager _logManager;
        private readonly IToExternalMappingManager _mappingManager;
        private readonly IJiraConnectionFactory _jiraConnectionFactory;
        private readonly IDeserializer _deserializer;
        private readonly IProxyManager _proxyManager;

        /// <summary>
        /// Built in Initialize from the configured URL, credentials and global proxy, and null
        /// until then.
        /// </summary>
        private IRestClient _restClient;
        /// <summary>
        /// The login and password are also reused by GetAttachmentData, which builds its own Basic
        /// authorization header instead of going through the REST client.
        /// </summary>
        private string _jiraLogin;
        private string _jiraPassword;
        private string _projectKey;
        private string _entityName;

        /// <summary>
        /// Offset of the server clock, taken from serverInfo. It shifts UTC dates into the server's
        /// local time for JQL filters and outgoing date values.
        /// </summary>
        private TimeSpan _serverTimeOffset;
        /// <summary>
        /// JIRA field used as the change-tracking date. It is read from the LastUpdateField setting
        /// and defaults to "updated" when that setting is blank or cannot be read.
        /// </summary>
        private string _dateUpdatedFieldName;

        /// <summary>
        /// Culture name passed to new CultureInfo whenever numbers and dates are parsed or
        /// formatted in the inner string format.
        /// </summary>
        private string _cultureInfoName;

        /// <summary>
        /// Reflection results are cached here on first use by the properties below.
        /// </summary>
        private PropertyInfo[] _jiraCommentProperties;
        private PropertyInfo[] _attachmentProperties;

        /// <summary>
        /// Every field JIRA reports at the "field" endpoint, both system and custom. It is loaded
        /// only while this is still null, so it is shared by every later initialization of this
        /// instance.
        /// </summary>
        private IEnumerable<Field> _jiraFields;
        /// <summary>
        /// Maps the mapped field ids to the mapping type names that drive conversion, such as
        /// "String", "Lookup", "DateTime" or "LookupArray".
        /// </summary>
        private Dictionary<string, string> _mappingFieldsAndTypes;
        /// <summary>
        /// Workflow arcs (start status, end status, arc id and arc name) that
        /// GetActionArrayFromWorkflow searches for transition paths.
        /// </summary>
        private IJiraWorkflowNodes[] _jiraWorkflowNodes;
        /// <summary>
        /// Zero means the search page size has not been fetched yet; see MaxSearchPageSize.
        /// </summary>
        private int _maxSearchPageSize;

        // { Project Key + Issue Type: { Field Id, Field Meta } }
        private Dictionary<string, Dictionary<string, IFieldMetadata>> _metadataCache = new Dictionary<string, Dictionary<string, IFieldMetadata>>();
        
        /// <summary>
        /// Create-metadata for the current project and issue type, keyed by field id. AddItem,
        /// UpdateItem and CheckMetadataAndGetProperKey rely on it being filled by Initialize.
        /// </summary>
        private Dictionary<string, IFieldMetadata> _fieldMetadata;

        /// <summary>
        /// Public properties of Comment, read by reflection once and then reused by
        /// ConvertFromRemoteComment.
        /// </summary>
        private IEnumerable<PropertyInfo> JiraCommentProperties
        {
            get
            {
                return _jiraCommentProperties ?? (_jiraCommentProperties = typeof (Comment).GetProperties());
            }
        }

        /// <summary>
        /// Public properties of Attachment, read once and reused by ConvertFromAttachment.
        /// </summary>
        private IEnumerable<PropertyInfo> AttachmentProperties
        {
            get
            {
                return _attachmentProperties ?? (_attachmentProperties = typeof(Attachment).GetProperties());
            }
        }

        /// <summary>
        /// The filter is evaluated again on every enumeration, and it needs _jiraFields to have
        /// been loaded by Initialize.
        /// </summary>
        private IEnumerable<Field> JiraSystemFields
        {
            get
            {
                return _jiraFields.Where(x => !x.IsCustom);
            }
        }

        /// <summary>
        /// Custom fields only. ConvertFromRemoteIssue and GetNameFieldsForMapping use this list to
        /// tell custom ids apart from system ids.
        /// </summary>
        private IEnumerable<Field> JiraCustomFields
        {
            get
            {
                return _jiraFields.Where(x => x.IsCustom);
            }
        }

        /// <summary>
        /// Exposes the arcs loaded from the settings manager during Initialize.
        /// </summary>
        private IEnumerable<IJiraWorkflowNodes> JiraWorkflowNodes
        {
            get
            {
                return _jiraWorkflowNodes;
            }
        }

        #endregion

        #region .Ctor

        /// <summary>
        /// Only stores the dependencies. No settings are read and no request is made until
        /// Initialize runs.
        /// </summary>
        public RestJiraSyncManager(IJIRASettingsManager settingsManager, ILogManager logManager, IToExternalMappingManager mappingManager, IJiraConnectionFactory jiraConnectionFactory, IDeserializer deserializer, IProxyManager proxyManager)
        {
            _settingsManager = settingsManager;
            _logManager = logManager;
            _mappingManager = mappingManager;
            _jiraConnectionFactory = jiraConnectionFactory;
            _deserializer = deserializer;
            _proxyManager = proxyManager;
        }

        #endregion

        #region IRestJiraSyncManager managers

        /// <summary>
        /// Uses the stored settings for the URL, project key and entity name.
        /// </summary>
        public void Initialize(int appId)
        {
            Initialize(appId, null, null, null);
        }

        /// <summary>
        /// Only a null argument falls back to the matching setting (JiraWSDLLink, JiraProjectPKey,
        /// EntityName). Setting reads never throw here, because GetSettingValue logs and returns an
        /// empty string; any other failure is wrapped in a RestException that names the appId.
        /// </summary>
        public void Initialize(int appId, string tempUrl, string pKey, string entityName)
        {
            // Both managers must be initialized for this appId before any setting or mapping is
            // read below.
            _settingsManager.Initialize(appId);
            _mappingManager.Initialize(appId);
            try
            {
                var url = tempUrl ?? GetSettingValue("JiraWSDLLink");
                _jiraLogin = GetSettingValue("JiraLogin");
                _jiraPassword = GetSettingValue("JiraPassword");
                _projectKey = pKey ?? GetSettingValue("JiraProjectPKey");
                _entityName = entityName ?? GetSettingValue("EntityName");
                _cultureInfoName = GetSettingValue("CultureInfoName");
                _dateUpdatedFieldName = GetSettingValue("LastUpdateField");
                // Blank covers both an unset setting and one whose read failed and came back
                // empty.
                if (string.IsNullOrWhiteSpace(_dateUpdatedFieldName))
                {
                    _dateUpdatedFieldName = "updated";
                }

                // Mappings and workflow are read fresh on every Initialize, unlike the field list
                // and metadata caches.
                _mappingFieldsAndTypes = _mappingManager.GetExternalFieldsNameAndType();
                _jiraWorkflowNodes = _settingsManager.GetJiraWorkflow();

                Uri uriResult;

                // RelativeOrAbsolute accepts relative strings as well, so only strings that cannot
                // form any URI reach the throw.
                if (Uri.TryCreate(url, UriKind.RelativeOrAbsolute, out uriResult))
                    _restClient = _jiraConnectionFactory.GetRestClient(uriResult, _jiraLogin, _jiraPassword, _proxyManager.GetGlobalProxy());
                else
                    throw new RestException(string.Format("Unable to create URI object from string: '{0}'", url));

                // Needs the client created just above. Only the offset is kept; it is reused for
                // every later date conversion.
                _serverTimeOffset = GetServerTime().Offset;

                // Fetched only the first time, so a later Initialize for another app reuses the
                // same field list.
                if (_jiraFields == null)
                {
                    var request = new RestRequest("field", Method.GET);
                    var response = _restClient.Execute<List<Field>>(request);
                    
                    // cache the result between the individual syncs
                    _jiraFields = response.Data;

                }

                // get fields meta data
                _fieldMetadata = GetMetadata();

                
            }
            catch (Exception ex)
            {
                // Any exception, including the URI and metadata failures above, surfaces as a
                // RestException that keeps the original as its inner exception.
                throw new RestException(string.Format("Failed to initialize jira rest sync manager for appid = {0} : '{1}'", appId, ex.Message), ex);
            }
        }

        /// <summary>
        /// Per-instance metadata cache keyed by the current project key and entity name. The getter
        /// returns null when nothing has been stored for the current pair.
        /// </summary>
        private Dictionary<string, IFieldMetadata> CurrentCachedMetadata
        {
            get
            {
                // For example, project "ABC" and entity "Bug" give the key "ABC|Bug".
                var cacheKey = string.Format("{0}|{1}", _projectKey, _entityName);

                if (_metadataCache.ContainsKey(cacheKey))
                {
                    return _metadataCache[cacheKey];
                }
                else
                {
                    return null;
                }
            }

            set
            {
                // The setter uses the same key, so switching _projectKey or _entityName switches
                // which cache slot is read and written.
                var cacheKey = string.Format("{0}|{1}", _projectKey, _entityName);

                // update existing cache
                if (_metadataCache.ContainsKey(cacheKey))
                {
                    // Removing first lets Add replace an existing entry; Dictionary.Add alone
                    // would throw on a duplicate key.
                    _metadataCache.Remove(cacheKey);
                }

                _metadataCache.Add(cacheKey, value);
            }
        }

        /// <summary>
        /// Returns the cached metadata when it is non-empty. Otherwise it asks createmeta for the
        /// fields of the configured project and issue type. An empty answer is not cached, so the
        /// next call queries JIRA again.
        /// </summary>
        public Dictionary<string, IFieldMetadata> GetMetadata()
        {
            
            // GetNameFieldsForMapping calls this once per field, so after the first load these
            // calls are served from the cache.
            if (CurrentCachedMetadata != null && CurrentCachedMetadata.Any())
            {
                return CurrentCachedMetadata;
            }

            var request = new RestRequest("issue/createmeta", Method.GET);
            request.AddParameter("expand", "projects.issuetypes.fields");
            request.AddParameter("projectKeys", _projectKey);
            request.AddParameter("issuetypeNames", _entityName);

            IRestResponse<Metadata> restResponse = _restClient.Execute<Metadata>(request);
            
            // A 401 gets its own RestException. Any other non-200 status goes to
            // HandleRestGeneralError.
            if (restResponse.StatusCode == HttpStatusCode.Unauthorized)
            {
                throw new RestException("JIRA REST authentication failed. Please check your credentials.");
            }

            if (restResponse.StatusCode != HttpStatusCode.OK)
            {
                restResponse.HandleRestGeneralError("Error while receiving metadata.", _deserializer);
            }

            // Only the first project and its first issue type are used, which match the single
            // project key and issue type name in the filter.
            if (restResponse.Data.ProjectsList.Any() && restResponse.Data.ProjectsList[0].IssueTypesList.Any())
            {
                CurrentCachedMetadata = restResponse.Data.ProjectsList[0].IssueTypesList[0].FieldsDictionary;
                return restResponse.Data.ProjectsList[0].IssueTypesList[0].FieldsDictionary;
            }
            else
            {
                // For example, an unknown issue type name yields no issue types and so an empty
                // dictionary.
                return new Dictionary<string, IFieldMetadata>();
            }

        }

        /// <summary>
        /// Maps each given name to a system field id by looking for it among that field's JQL
        /// clause names. Custom fields are never searched. Unresolved names are logged as warnings
        /// and left out, and a name given twice makes Dictionary.Add throw.
        /// </summary>
        public Dictionary<string, string> ResolveMissedFields(IEnumerable<string> fields)
        {
            var resolvedFields = new Dictionary<string, string>();
            foreach (var field in fields)
            {
                var searchedField = JiraSystemFields.FirstOrDefault(x => x.ClauseNames.Contains(field));
                if (searchedField != null)
                    resolvedFields.Add(field, searchedField.Id);
                else
                    _logManager.WriteToLog(string.Format("Unable to resovle JIRA field '{0}', please fix your mappings", field), "Initialization", "Warning", string.Empty, string.Empty);
            }
            return resolvedFields;
        }

        /// <summary>
        /// Queries createmeta with only the projects expanded and no project filter, so the result
        /// lists every project the configured user can create issues in.
        /// </summary>
        public List<IProjectMetadata> GetProjects()
        {
            var request = new RestRequest("issue/createmeta", Method.GET);
            request.AddParameter("expand", "projects");
            IRestResponse<Metadata> restResponse = _restClient.Execute<Metadata>(request);
            if (restResponse.StatusCode != HttpStatusCode.OK)
            {
                restResponse.HandleRestGeneralError("Error getting projects", _deserializer);
            }

            return restResponse.Data.ProjectsList;
        }

        /// <summary>
        /// Splits the ids into pages of MaxSearchPageSize and runs one search per page, collecting
        /// the ids JIRA reports back. For example, 25 ids with a page size of 10 give searches of
        /// 10, 10 and 5 ids. An empty input makes no request.
        /// </summary>
        public IEnumerable<string> GetExistingItemIdsFromList(IEnumerable<string> itemIds)
        {
            var pageSize = MaxSearchPageSize;
            var result = new List<string>();
            while (itemIds.Any())
            {
                result.AddRange(GetExistingItemsIdsFromListOnePage(itemIds.Take(pageSize)));
                // Skip is re-applied to the remaining sequence, so the input is enumerated again
                // on every pass.
                itemIds = itemIds.Skip(pageSize);
            }
            return result;
        }

        /// <summary>
        /// Builds JQL such as project='ABC' AND type='Bug' AND ID IN (10001,10002) and returns the
        /// ids of the issues JIRA finds. Ids that match no issue simply do not appear in the
        /// result.
        /// </summary>
        private IEnumerable<string> GetExistingItemsIdsFromListOnePage(IEnumerable<string> itemIds)
        {
            var result = new List<string>();

            var filterString = new StringBuilder();
            filterString.Append("project='");
            filterString.Append(EscapeJqlValue(_projectKey));
            filterString.Append("' AND type='");
            filterString.Append(EscapeJqlValue(_entityName));
            filterString.Append("' AND ID IN (");
            // The ids are inserted exactly as given, without quotes or escaping, unlike the
            // project key and type.
            filterString.Append(string.Join(",", itemIds));
            filterString.Append(")");
            var jql = filterString.ToString();

            var request = new RestRequest("search", Method.POST)
            {
                RequestFormat = DataFormat.Json
            };
            // Only the ID field is requested, to keep the response small. validateQuery is false
            // so JIRA does not validate the JQL before running it.
            request.AddBody(new RequestDTO.JqlSearchRequest()
            {
                jql = jql,
                fields = new[] { "ID" },
                maxResults = MaxSearchPageSize.ToString(),
                validateQuery = false
            });

            IRestResponse<JqlSearchResponse> restResponse = _restClient.Execute<JqlSearchResponse>(request);
            if (restResponse.StatusCode != HttpStatusCode.OK)
            {
                restResponse.HandleRestGeneralError("Error while receiving existing item ids.", _deserializer);
            }
            result.AddRange(restResponse.Data.Issues.Select(issue => issue.Id).ToArray());
            return result;
        }

        /// <summary>
        /// Backslashes are doubled before quotes are escaped, so the backslash added in front of a
        /// quote is not doubled again. For example, O'Neil becomes O\'Neil and a\b becomes a\\b.
        /// Null passes through unchanged.
        /// </summary>
        private static string EscapeJqlValue(string value)
        {
            return value == null ? null : value.Replace("\\", "\\\\").Replace("'", "\\'");
        }

        /// <summary>
        /// Never throws. A failed read is logged and returns an empty string, so callers see a
        /// failed read the same way as an empty setting.
        /// </summary>
        private string GetSettingValue(string settingName)
        {
            try
            {
                return _settingsManager.GetSettingValue(settingName);
            }
            catch (Exception ex)
            {
                _logManager.WriteMessageToLog(ex.Message, "Get setting", "Error");
                return string.Empty;
            }
        }

        /// <summary>
        /// Uploads one file as multipart form data to the issue's attachments endpoint and converts
        /// the first attachment JIRA returns into a sync object. Status 401, 403 and 404 each throw
        /// their own exception, any other non-200 status goes to the general handler, and an empty
        /// returned list also throws.
        /// </summary>
        public ISyncObject AddAttachmentToItem(byte[] attachmentData, string fileName, ISyncObject item)
        {
            var request = new RestRequest("issue/{issueId}/attachments", Method.POST);

            request.AddUrlSegment("issueId", item.SyncObjectId);
            request.AddFile("file", attachmentData, fileName);
            // JIRA checks this header on attachment uploads, and the nocheck value lets the POST
            // through that check.
            request.AddHeader("X-Atlassian-Token", "nocheck");

            // Forces a multipart body, which the attachments endpoint requires.
            request.AlwaysMultipartFormData = true;

            IRestResponse<List<Attachment>> restResponse = _restClient.Execute<List<Attachment>>(request);

            if (restResponse.StatusCode == HttpStatusCode.Unauthorized)
            {
                throw new Exception("JIRA REST authentication failed. Please check your credentials.");
            }

            if (restResponse.StatusCode == HttpStatusCode.Forbidden)
            {
                throw new Exception(string.Format("You are not permitted to add an attachment to the issue with id '{0}'.", item.SyncObjectId));
            }

            if (restResponse.StatusCode == HttpStatusCode.NotFound)
            {
                throw new Exception(string.Format("The requested issue is not found, the user does not have permission to view it, or the attachments exceed the maximum configured attachment size. The JIRA issue id: '{0}'.", item.SyncObjectId));
            }

            if (restResponse.StatusCode != HttpStatusCode.OK)
            {
                restResponse.HandleRestGeneralError("General error while adding attachment to item.", _deserializer);
            }

            if (!restResponse.Data.Any())
            {
                throw new Exception("JIRA did not add an attachment due to an unknown reason.");
            }

            return ConvertFromAttachment(restResponse.Data[0]);
        }

        /// <summary>
        /// Downloads the file from the URL stored in the attachment's Content field, which
        /// ConvertFromAttachment copied from the Attachment DTO. A blank URL throws before any
        /// request is made.
        /// </summary>
        public byte[] GetAttachmentData(ISyncObject attachment)
        {
            var attachmentFileUrl = attachment.GetFieldValue("Content");

            if (string.IsNullOrWhiteSpace(attachmentFileUrl))
            {
                throw new Exception(string.Format("No content Url for the given attachment with id '{0}'.", attachment.SyncObjectId));
            }

            using (var downloader = new WebClient())
            {
                // Basic authorization value: base64 of the ASCII bytes of login, colon and
                // password.
                string credentials = Convert.ToBase64String(Encoding.ASCII.GetBytes(_jiraLogin + ":" + _jiraPassword));
                downloader.Headers[HttpRequestHeader.Authorization] = string.Format("Basic {0}", credentials);

                return downloader.DownloadData(attachmentFileUrl);
            }
        }

        /// <summary>
        /// Pages through the users assignable to the current project, 1000 at a time, until a page
        /// comes back null or empty, and returns a map from user name to display name. For example,
        /// 2300 users take requests at 0, 1000, 2000 and 3000, and the last one is empty. Two users
        /// with the same name would make ToDictionary throw.
        /// </summary>
        public Dictionary<string, string> GetUsers()
        {
            const int bucketSize = 1000;
            var allUsers = new List<User>();
            var startAt = 0;

            while (true)
            {
                var request = new RestRequest("user/assignable/search", Method.GET);
                request.AddParameter("project", _projectKey);
                request.AddParameter("startAt", startAt);
                request.AddParameter("maxResults", bucketSize);

                var response = _restClient.Execute<List<User>>(request);

                if (response.StatusCode != HttpStatusCode.OK)
                    response.HandleRestGeneralError("Failed to load users", _deserializer);

                if (response.Data == null || !response.Data.Any())
                    break;

                allUsers.AddRange(response.Data);

                startAt += bucketSize;
            }

            return allUsers.ToDictionary(x => x.Name, x => x.DisplayName);
        }

        /// <summary>
        /// Changelog entries name some fields by display text. This table gives the ids that the
        /// rest of the class uses for them, for example "Fix Version" becomes "fixversions".
        /// </summary>
        private readonly Dictionary<string, string> _historyFieldNames = new Dictionary<string, string>
        {
            {"Version", "versions"},
            {"Component", "components"},
            {"Fix Version", "fixversions"}
        };

        /// <summary>
        /// Reads the issue with its changelog expanded and flattens every history entry into one
        /// IItemHistory per changed field, each stamped with its history's Created time. A 404
        /// throws, and a missing body, changelog or history list gives an empty list.
        /// </summary>
        public List<IItemHistory> GetItemHistory(string itemId)
        {
            var request = new RestRequest("issue/{issueId}", Method.GET);

            request.AddUrlSegment("issueId", itemId);
            request.AddParameter("expand", "changelog");
            request.AddParameter("fields", "*");

            var restResponse = _restClient.Execute<Issue>(request);

            if (restResponse.StatusCode == HttpStatusCode.NotFound)
            {
                throw new Exception(string.Format("The issue does not exist. The issue id: '{0}'.", itemId));
            }

            if (restResponse.StatusCode != HttpStatusCode.OK)
            {
                restResponse.HandleRestGeneralError(string.Format("Error while receiving item with id {0}.", itemId), _deserializer);
            }
            if (restResponse.Data == null)
            {
                return new List<IItemHistory>();
            }
            if (restResponse.Data.Changelog == null)
            {
                return new List<IItemHistory>();
            }
            if (restResponse.Data.Changelog.Histories == null)
            {
                return new List<IItemHistory>();
            }
            // One history entry that changed two fields yields two items with the same
            // DateCreated.
            return restResponse.Data.Changelog.Histories.SelectMany(h => h.Items.Select(i => (IItemHistory)new ItemHistory
            {
                FieldName = GetHistoryFieldName(i),
                DateCreated = h.Created,
                OldValue = i.FromStringValue,
                NewValue = i.ToStringValue,
            })).ToList();
        }

        /// <summary>
        /// Looks up the fixed table first. Otherwise it looks for cached metadata whose display
        /// name matches, ignoring case, and returns that metadata's field id; if neither matches,
        /// the changelog name is returned as is. So a custom field shown as "Story Points" comes
        /// back as its metadata key when the current issue type has it.
        /// </summary>
        private string GetHistoryFieldName(HistoryItem i)
        {
            if (_historyFieldNames.ContainsKey(i.Field))
                return _historyFieldNames[i.Field];

            // Reads the cache for the current project and issue type, which Initialize filled
            // through GetMetadata.
            if (CurrentCachedMetadata.Any(mtd => string.Equals(mtd.Value.Name, i.Field, StringComparison.CurrentCultureIgnoreCase)))
                return CurrentCachedMetadata.First(mtd => string.Equals(mtd.Value.Name, i.Field, StringComparison.CurrentCultureIgnoreCase)).Key;
            return i.Field;
        }

        /// <summary>
        /// Builds an "Attachment" sync object that uses Created as its date field and copies every
        /// public Attachment property into it as a string. Created is rewritten into the inner UTC
        /// date format.
        /// </summary>
        private ISyncObject ConvertFromAttachment(Attachment att)
        {
            var syncObject = new JiraSyncObject("Attachment", att.Id, "Created", _serverTimeOffset);

            foreach (var propertyInfo in AttachmentProperties)
            {
                // The raw string is computed for every property, and for Created it is replaced
                // just below.
                var value = propertyInfo.GetValue(att, null).ToString();
                if (propertyInfo.Name.ToLower() == "created")
                {
                    value = ConvertChildItemDateToInnerFormat((DateTimeOffset)propertyInfo.GetValue(att, null));
                }
                syncObject.SetFieldValue(propertyInfo.Name, value);
            }
            return syncObject;
        }

        /// <summary>
        /// Inner date format: the UTC time as yyyy/MM/dd HH:mm:ss.fff. For example, 10:00 at +02:00
        /// becomes 08:00 UTC. The configured culture only affects the separator characters.
        /// </summary>
        private string ConvertChildItemDateToInnerFormat(DateTimeOffset date)
        {
            return date.UtcDateTime.ToString("yyyy/MM/dd HH:mm:ss.fff", new CultureInfo(_cultureInfoName));
        }

        /// <summary>
        /// Calls serverInfo. Initialize keeps only the Offset of the returned time; the full value
        /// is returned to other callers.
        /// </summary>
        public DateTimeOffset GetServerTime()
        {
            var request = new RestRequest("serverInfo", Method.GET);
            IRestResponse<ServerInfo> restResponse = _restClient.Execute<ServerInfo>(request);
            if (restResponse.StatusCode != HttpStatusCode.OK)
            {
                restResponse.HandleRestGeneralError("Error while receiving serverInfo.", _deserializer);
            }
            return restResponse.Data.ServerTime;
        }

        /// <summary>
        /// Every issue and comment object gets the configured entity name, the update field name
        /// and the server offset, so later date handling in JiraSyncObject uses the same offset.
        /// </summary>
        public ISyncObject GetEmptySyncObject(string syncObjectId)
        {
            return new JiraSyncObject(_entityName, syncObjectId, _dateUpdatedFieldName, _serverTimeOffset);
        }

        /// <summary>
        /// Id-to-name map of all priorities on the server. Duplicate ids would make ToDictionary
        /// throw.
        /// </summary>
        public Dictionary<string, string> GetPriorities()
        {
            var request = new RestRequest("priority", Method.GET);

            IRestResponse<List<Priority>> restResponse = _restClient.Execute<List<Priority>>(request);
            if (restResponse.StatusCode != HttpStatusCode.OK)
            {
                restResponse.HandleRestGeneralError("Error while receiving priorities.", _deserializer);
            }

            return restResponse.Data.ToDictionary(x => x.Id, x => x.Name);
        }

        /// <summary>
        /// Id-to-name map of all resolutions, built the same way as priorities.
        /// </summary>
        public Dictionary<string, string> GetResolutions()
        {
            var request = new RestRequest("resolution", Method.GET);

            IRestResponse<List<ResponseDTO.Resolution>> restResponse = _restClient.Execute<List<ResponseDTO.Resolution>>(request);
            if (restResponse.StatusCode != HttpStatusCode.OK)
            {
                restResponse.HandleRestGeneralError("Error while receiving resolutions.", _deserializer);
            }
            return restResponse.Data.ToDictionary(x => x.Id, x => x.Name);
        }

        /// <summary>
        /// Id-to-name map of all statuses, built the same way as priorities.
        /// </summary>
        public Dictionary<string, string> GetStatuses()
        {
            var request = new RestRequest("status", Method.GET);

            IRestResponse<List<ResponseDTO.Status>> restResponse = _restClient.Execute<List<ResponseDTO.Status>>(request);
            if (restResponse.StatusCode != HttpStatusCode.OK)
            {
                restResponse.HandleRestGeneralError("Error while receiving statuses.", _deserializer);
            }
            return restResponse.Data.ToDictionary(x => x.Id, x => x.Name);
        }

        /// <summary>
        /// Sends DELETE for the issue. Only 400, 401 and 403 throw RestException; any other status,
        /// including 404, returns without an error.
        /// </summary>
        public void DeleteItem(string itemId)
        {
            var request = new RestRequest("issue/{id}", Method.DELETE);
            request.AddUrlSegment("id", itemId);

            var response = _restClient.Execute(request);

            if (response.StatusCode == HttpStatusCode.BadRequest)
            {
                throw new RestException(string.Format("Unable to delete the issue with id '{0}'. An unknown error occured.", itemId));
            }

            if (response.StatusCode == HttpStatusCode.Unauthorized)
            {
                throw new RestException(string.Format("Unable to delete the issue with id '{0}'. The calling user is not authenticated.", itemId));
            }

            if (response.StatusCode == HttpStatusCode.Forbidden)
            {
                throw new RestException(string.Format("Unable to delete the issue with id '{0}'. The calling user does not have permission to delete the issue.", itemId));
            }
        }

        /// <summary>
        /// Copies every public Comment property into a sync object created through
        /// GetEmptySyncObject, so the comment carries the issue's entity name and update field
        /// name. Dates named like the update field or "created" go into the inner UTC format, User
        /// values become the user name, and null values are skipped.
        /// </summary>
        private ISyncObject ConvertFromRemoteComment(Comment comment)
        {
            var result = GetEmptySyncObject(comment.Id.ToString());

            foreach (var prop in JiraCommentProperties)
            {
                var name = prop.Name;
                var value = prop.GetValue(comment, null);

                // The cast assumes these properties hold DateTimeOffset values; a property that
                // matches by name but has another type would fail the cast.
                if (name.ToLower() == _dateUpdatedFieldName.ToLower() || name.ToLower() == "created")
                {
                    value = ConvertChildItemDateToInnerFormat((DateTimeOffset)value);
                }

                if (value is User)
                {
                    value = ((User)value).Name;    
                }

                if (value != null)
                {
                    result.SetFieldValue(name, value.ToString());
                }
            }
            return result;
        }

        /// <summary>
        /// Notes need the parent issue id for their URL, while attachments are fetched by their own
        /// id. Unknown types throw RestException.
        /// </summary>
        public ISyncObject GetChildItem(string itemId, string parentEntityId, int childType)
        {
            switch (childType)
            {
                case ChildKeyType.Note:
                    return GetComment(itemId, parentEntityId);
                case ChildKeyType.Attachment:
                    return GetAttachment(itemId);
                default:
                    throw new RestException("Unknown child type");
            }
        }

        /// <summary>
        /// A 403 throws, a 404 returns null so callers can treat the attachment as gone, and other
        /// non-200 statuses go to the general handler.
        /// </summary>
        private ISyncObject GetAttachment(string attachmentId)
        {
            var request = new RestRequest("attachment/{id}", Method.GET);

            request.AddUrlSegment("id", attachmentId);
            IRestResponse<Attachment> restResponse = _restClient.Execute<Attachment>(request);

            if (restResponse.StatusCode == HttpStatusCode.Forbidden)
            {
                throw new Exception(string.Format("You are not permitted to view the requested attachment with id '{0}'.", attachmentId));
            }

            if (restResponse.StatusCode == HttpStatusCode.NotFound)
            {
                return null;
            }

            if (restResponse.StatusCode != HttpStatusCode.OK)
            {
                restResponse.HandleRestGeneralError(string.Format("Error while receiving attachment with id {0}.", attachmentId), _deserializer);
            }
            // The sync object id is set to the id that was requested, so it matches whatever the
            // caller asked for.
            restResponse.Data.Id = attachmentId;
            return ConvertFromAttachment(restResponse.Data);
        }

        /// <summary>
        /// A 404 returns null instead of throwing, matching GetAttachment.
        /// </summary>
        private ISyncObject GetComment(string noteId, string issueId)
        {
            var request = new RestRequest("issue/{issueId}/comment/{commentId}", Method.GET);

            request.AddUrlSegment("issueId", issueId);
            request.AddUrlSegment("commentId", noteId);

            IRestResponse<Comment> restResponse = _restClient.Execute<Comment>(request);

            if (restResponse.StatusCode == HttpStatusCode.NotFound)
            {
                return null;
            }

            if (restResponse.StatusCode != HttpStatusCode.OK)
            {
                restResponse.HandleRestGeneralError(string.Format("Error while receiving note with id {0}.", noteId), _deserializer);
            }
            return ConvertFromRemoteComment(restResponse.Data);
        }

        /// <summary>
        /// Only notes can be updated; attachments throw NotSupportedException. justAddOriginalId is
        /// accepted but not read by this method.
        /// </summary>
        public ISyncObject UpdateChildItem(ISyncObject sourceItem, string recieverItemId, string parentEntityId, int childType,
                                  bool justAddOriginalId = false)
        {
            switch (childType)
            {
                case ChildKeyType.Note:
                    return UpdateComment(sourceItem, recieverItemId, parentEntityId);
                case ChildKeyType.Attachment:
                    throw new NotSupportedException("Update is not supported for attachments");
                default:
                    throw new ArgumentException("Unknown child type");
            }
        }

        /// <summary>
        /// Sends PUT with the note body stripped of HTML and the author name taken from the
        /// UpdateAuthor field. It returns the comment as JIRA stored it, converted back.
        /// </summary>
        private ISyncObject UpdateComment(ISyncObject note, string commentId, string issueId)
        {
            var commentBody = RemoveHtmlTags(note.GetFieldValue("Body"));
            var commentUpdateAuthor = note.GetFieldValue("UpdateAuthor");

            var request = new RestRequest("issue/{issueId}/comment/{commentId}", Method.PUT);

            request.AddUrlSegment("issueId", issueId);
            request.AddUrlSegment("commentId", commentId);

            request.AddJsonBody(new { body = commentBody, author = new { name = commentUpdateAuthor } });

            IRestResponse<Comment> restResponse = _restClient.Execute<Comment>(request);

            if (restResponse.StatusCode != HttpStatusCode.OK)
            {
                restResponse.HandleRestGeneralError(string.Format("Error while updating note with id {0}.", commentId), _deserializer);
            }

            return ConvertFromRemoteComment(restResponse.Data);
        }

        /// <summary>
        /// Only notes can be added this way; attachments go through AddAttachmentToItem instead.
        /// </summary>
        public ISyncObject AddChildItem(ISyncObject parentItem, ISyncObject childItem, int childType)
        {
            switch (childType)
            {
                case ChildKeyType.Note:
                    return AddComment(parentItem, childItem);
                case ChildKeyType.Attachment:
                    throw new NotSupportedException("Adding attachments as child items is not supported");
                default:
                    throw new ArgumentException("Unknown child type");
            }
        }

        /// <summary>
        /// Posts a new comment with HTML stripped from the body. Only a 201 with a non-null body
        /// counts as success; every other outcome throws the same generic exception.
        /// </summary>
        private ISyncObject AddComment(ISyncObject issue, ISyncObject note)
        {
            var issueKey = issue.SyncObjectId;
            var commentBody = RemoveHtmlTags(note.GetFieldValue("Body"));
            var commentUpdateAuthor = note.GetFieldValue("UpdateAuthor");

            var request = new RestRequest("issue/{issueId}/comment", Method.POST);

            request.AddUrlSegment("issueId", issueKey);
            request.AddJsonBody(new { body = commentBody, author = new { name = commentUpdateAuthor } });

            IRestResponse<Comment> restResponse = _restClient.Execute<Comment>(request);

            if (restResponse.StatusCode == HttpStatusCode.Created)
            {
                var comment = restResponse.Data;
                if (comment != null)
                {
                    return ConvertFromRemoteComment(comment);
                }
            }

            throw new Exception("Failed to add a new comment. Please check that the comment body is populated.");
        }

        /// <summary>
        /// Dispatches deletion by child type. Notes need both ids, attachments only their own.
        /// </summary>
        public void DeleteChildItem(ISyncObject item, ISyncObject childItem, int childType)
        {
            switch (childType)
            {
                case ChildKeyType.Note:
                    DeleteComment(item, childItem);
                    break;
                case ChildKeyType.Attachment:
                    DeleteAttachment(childItem.SyncObjectId);
                    break;
                default:
                    throw new ArgumentException("Unknown child type");
            }
        }

        /// <summary>
        /// Only 401, 403 and 404 throw; any other status, including server errors, returns
        /// silently.
        /// </summary>
        private void DeleteAttachment(string attachmentId)
        {
            var request = new RestRequest("attachment/{attachmentId}", Method.DELETE);

            request.AddUrlSegment("attachmentId", attachmentId);

            var response = _restClient.Execute(request);

            if (response.StatusCode == HttpStatusCode.Unauthorized)
            {
                throw new Exception("JIRA REST authentication failed. Please check your credentials.");
            }

            if (response.StatusCode == HttpStatusCode.Forbidden)
            {
                throw new Exception(string.Format("You are not permitted to remove the requested attachment. The AttachmentId: '{0}'.", attachmentId));
            }

            if (response.StatusCode == HttpStatusCode.NotFound)
            {
                throw new Exception(string.Format("Cannot remove an attachment. There is no attachment with the requested id or the attachments feature is disabled. The AttachmentId: '{0}'.", attachmentId));
            }

        }

        /// <summary>
        /// Only 400 and 401 throw. A 404 or any other status returns without an error.
        /// </summary>
        private void DeleteComment(ISyncObject issue, ISyncObject comment)
        {
            var request = new RestRequest("issue/{issueId}/comment/{commentId}", Method.DELETE);

            request.AddUrlSegment("issueId", issue.SyncObjectId);
            request.AddUrlSegment("commentId", comment.SyncObjectId);

            var response = _restClient.Execute(request);

            if (response.StatusCode == HttpStatusCode.BadRequest)
            {
                throw new Exception("Invalid input (some fields are empty or contain invalid values).");
            }

            if (response.StatusCode == HttpStatusCode.Unauthorized)
            {
                throw new Exception("JIRA REST authentication failed. Please check your credentials.");
            }
        }

        /// <summary>
        /// Lists a parent's notes or attachments, each converted to sync objects.
        /// </summary>
        public List<ISyncObject> GetChildItemsForItem(ISyncObject item, int childType)
        {
            switch (childType)
            {
                case ChildKeyType.Note:
                    return GetComments(item.SyncObjectId);
                case ChildKeyType.Attachment:
                    return GetAttachments(item.SyncObjectId);
                default:
                    throw new ArgumentException("Unknown child type");
            }
        }

        /// <summary>
        /// Requests only the attachment field of the issue. A 404 gives an empty list, while a 401
        /// throws.
        /// </summary>
        private List<ISyncObject> GetAttachments(string issueKeyOrId)
        {
            var request = new RestRequest("issue/{issueIdOrKey}", Method.GET);

            request.AddUrlSegment("issueIdOrKey", issueKeyOrId);
            request.AddQueryParameter("fields", "attachment");

            IRestResponse<Issue> restResponse = _restClient.Execute<Issue>(request);

            if (restResponse.StatusCode == HttpStatusCode.Unauthorized)
            {
                throw new Exception("JIRA REST authentication failed. Please check your credentials.");
            }

            if (restResponse.StatusCode == HttpStatusCode.NotFound)
            {
                return new List<ISyncObject>();
            }

            if (restResponse.StatusCode != HttpStatusCode.OK)
            {
                restResponse.HandleRestGeneralError("Error while receiving attachments.", _deserializer);
            }

            return restResponse.Data.Attachments == null
                       ? new List<ISyncObject>()
                       : restResponse.Data.Attachments.Select(ConvertFromAttachment).ToList();
        }

        /// <summary>
        /// Same pattern as GetAttachments: 401 throws, 404 gives an empty list, and a missing
        /// comment list gives an empty list.
        /// </summary>
        private List<ISyncObject> GetComments(string issueKeyOrId)
        {
            var request = new RestRequest("issue/{issueId}/comment", Method.GET);

            request.AddUrlSegment("issueId", issueKeyOrId);

            IRestResponse<IssueComments> restResponse = _restClient.Execute<IssueComments>(request);

            if (restResponse.StatusCode == HttpStatusCode.Unauthorized)
            {
                throw new Exception("JIRA REST authentication failed. Please check your credentials.");
            }

            if (restResponse.StatusCode == HttpStatusCode.NotFound)
            {
                return new List<ISyncObject>();
            }

            if (restResponse.StatusCode != HttpStatusCode.OK)
            {
                restResponse.HandleRestGeneralError("Error while receiving notes.", _deserializer);
            }
            return restResponse.Data.Comments == null ? new List<ISyncObject>() : restResponse.Data.Comments.Select(ConvertFromRemoteComment).ToList();
        }

        /// <summary>
        /// Builds the display-name to lowercase-id list of fields offered for mapping, sorted by
        /// name. System fields are kept when the current metadata has them or when they are status,
        /// resolution or issuekey. Custom fields are kept only when the metadata is non-empty and
        /// either has them or they carry one of those three ids. Custom fields with the same name
        /// are reduced to the first one, and a custom field named like a system field is dropped.
        /// For example, a custom "Priority" gives way to the system "Priority".
        /// </summary>
        public SortedDictionary<string, string> GetNameFieldsForMapping()
        {
            var sysFields = JiraSystemFields.Select(sf => new { sf.Name, sf.Id }).Where(sf => GetMetadata().Any(m => string.Equals(m.Key, sf.Id, StringComparison.InvariantCultureIgnoreCase)) || string.Equals("status", sf.Id, StringComparison.InvariantCultureIgnoreCase) || string.Equals("resolution", sf.Id, StringComparison.InvariantCultureIgnoreCase) || string.Equals("issuekey", sf.Id, StringComparison.InvariantCultureIgnoreCase));
            var cfs = JiraCustomFields.Where(cf => GetMetadata().Any(m => string.Equals(m.Key, cf.Id, StringComparison.InvariantCultureIgnoreCase) || string.Equals("status", cf.Id, StringComparison.InvariantCultureIgnoreCase) || string.Equals("resolution", cf.Id, StringComparison.InvariantCultureIgnoreCase) || string.Equals("issuekey", cf.Id, StringComparison.InvariantCultureIgnoreCase)));
            var cfList = cfs.GroupBy(cf => cf.Name).Select(group => group.First()).Select(cf => new { cf.Name, cf.Id });

            var duplicatedFields = cfList.Where(df => sysFields.Any(sys => sys.Name == df.Name));

            // The lowercase ids here are what GetReadableFieldName searches through, so its
            // argument has to be lowercase to match.
            return new SortedDictionary<string, string>(sysFields.Concat(cfList).Where(x => duplicatedFields.All(df => df.Id != x.Id)).ToDictionary(item => item.Name, item => item.Id.ToLower()));
        }

        /// <summary>
        /// Requests only the mapped fields plus the lowercase update field, then converts the
        /// issue. A null response returns null, a 404 throws, and other non-200 statuses go to the
        /// general handler.
        /// </summary>
        public ISyncObject GetItem(string itemId)
        {
            var request = new RestRequest("issue/{issueId}", Method.GET);

            request.AddUrlSegment("issueId", itemId);
            var fields = _mappingFieldsAndTypes.Keys.ToList();
            fields.Add(_dateUpdatedFieldName.ToLower());
            request.AddParameter("fields", string.Join(",", fields));
            var restResponse = _restClient.Execute<Issue>(request);

            if (restResponse == null)
                return null;

            if (restResponse.StatusCode == HttpStatusCode.NotFound)
            {
                throw new Exception(string.Format("The issue does not exist. The issue id: '{0}'.", itemId));
            }

            if (restResponse.StatusCode != HttpStatusCode.OK)
            {
                restResponse.HandleRestGeneralError(string.Format("Error while receiving item with id {0}.", itemId), _deserializer);
            }
            return ConvertFromRemoteIssue(restResponse.Data);
        }

        /// <summary>
        /// Sets issuekey from the issue key, then walks the fields that are mapped (matched without
        /// case) or are the update field. The update field is always parsed as DateTime. Versions,
        /// fix versions and components go through their own list converter, and everything else
        /// goes through ParseFieldValueByTypeToSyncObject with its mapping type.
        /// </summary>
        private ISyncObject ConvertFromRemoteIssue(Issue issue)
        {
            var result = GetEmptySyncObject(issue.Id);

            result.SetFieldValue("issuekey", issue.Key);
            foreach (var field in issue.Fields.Where(kvp => _mappingFieldsAndTypes.Keys.Any(key => string.Equals(key, kvp.Key, StringComparison.InvariantCultureIgnoreCase)) || string.Equals(kvp.Key, _dateUpdatedFieldName, StringComparison.CurrentCultureIgnoreCase)))
            {
                if (string.Equals(field.Key, _dateUpdatedFieldName, StringComparison.CurrentCultureIgnoreCase))
                    result.SetFieldValue(field.Key, ParseFieldValueByTypeToSyncObject(field.Key, field.Value, "DateTime"));
                else
                {
                    // The mapping lookup ignores case, so a JIRA key such as "Summary" still finds
                    // the mapping for "summary".
                    var jskFieldType = _mappingFieldsAndTypes.First(kvp => string.Equals(kvp.Key, field.Key, StringComparison.InvariantCultureIgnoreCase)).Value;
                    string value;
                    if (JiraCustomFields.Any(x => x.Id == field.Key))
                    {
                        value = ParseFieldValueByTypeToSyncObject(field.Key, field.Value, jskFieldType);
                    }
                    else if (string.Equals(field.Key, "fixversions", StringComparison.CurrentCultureIgnoreCase) || string.Equals(field.Key, "versions", StringComparison.CurrentCultureIgnoreCase) || string.Equals(field.Key, "components", StringComparison.CurrentCultureIgnoreCase))
                        value = ConvertRemoteComponentOrRemoteVersionToString( field.Key, field.Value, jskFieldType);
                    else
                    {
                        value = ParseFieldValueByTypeToSyncObject(field.Key, field.Value, jskFieldType);
                    }
                    result.SetFieldValue(field.Key, value);
                }
            }
            return result;
        }


        /// <summary>
        /// Turns one deserialized JSON value into the inner string form chosen by the mapping type.
        /// A null value gives null. Any exception is logged and also gives null, so a single bad
        /// field does not stop the item from converting.
        /// </summary>
        private string ParseFieldValueByTypeToSyncObject(string jiraFieldName, object jiraFieldValue, string jiraFieldType)
        {
            string valueStr = null;
            try
            {
                if (jiraFieldValue != null)
                {
                    switch (jiraFieldType)
                    {
                        case "StringArray":
                            {
                                // A value that is not a JsonArray leaves the result null. For
                                // example, ["a","b"] becomes "a, b".
                                var stringArray = jiraFieldValue as JsonArray;
                                if (stringArray != null)
                                    valueStr = string.Join(", ", stringArray);
                            }
                            break;
                        case "RichText":
                        case "String":
                            {
                                // Blank or whitespace-only text gives null. Other text is kept
                                // untrimmed.
                                if (string.IsNullOrEmpty(jiraFieldValue.ToString().Trim()))
                                    break;
                                valueStr = jiraFieldValue.ToString();
                            }
                            break;

                        case "DateTime":
                            {
                                DateTimeOffset dateValue;
                                // These three built-in dates are parsed strictly with the current
                                // culture, and a failure is caught below and gives null. Other
                                // date fields try a lenient parse first, then parse with the
                                // configured culture, and treat blank text as MinValue.
                                if (string.Equals(jiraFieldName, "DueDate", StringComparison.CurrentCultureIgnoreCase) ||
                                    string.Equals(jiraFieldName, "Created", StringComparison.CurrentCultureIgnoreCase) ||
                                    string.Equals(jiraFieldName, "Updated", StringComparison.CurrentCultureIgnoreCase))
                                {
                                    dateValue = DateTimeOffset.Parse(jiraFieldValue.ToString());
                                }
                                else if (!DateTimeOffset.TryParse(jiraFieldValue.ToString(), out dateValue))
                                {
                                    dateValue = string.IsNullOrEmpty(jiraFieldValue.ToString().Trim()) ? DateTimeOffset.MinValue : DateTimeOffset.Parse(jiraFieldValue.ToString(), new CultureInfo(_cultureInfoName));
                                }

                                // MinValue marks an empty date and leaves the result null. Any
                                // other value is written in the inner UTC format, so 10:00 at
                                // +02:00 is stored as 08:00.
                                if (dateValue != DateTimeOffset.MinValue)
                                {
                                    valueStr = dateValue.UtcDateTime.ToString("yyyy/MM/dd HH:mm:ss.fff", new CultureInfo(_cultureInfoName));
                                }
                            }
                            break;
                        case "Numeric":
                            {
                                if (string.IsNullOrEmpty(jiraFieldValue.ToString().Trim()))
                                    break;
                                // Parsed and formatted with the configured culture.
                                // NumberStyles.Float allows a sign, decimals and an exponent but
                                // no thousands separators.
                                double doubleValue = double.Parse(jiraFieldValue.ToString(), NumberStyles.Float, new CultureInfo(_cultureInfoName));
                                valueStr = doubleValue.ToString(new CultureInfo(_cultureInfoName));
                            }
                            break;

                        case "Lookup":
                            {
                                Type itemType = jiraFieldValue.GetType();

                                if (itemType.IsGenericType)
                                {
                                    var typeDef = itemType.GetGenericTypeDefinition();

                                    // A Dictionary value yields its "id" entry, for example
                                    // {"id":"10000","value":"High"} gives "10000". Other generic
                                    // types and dictionaries without "id" leave null.
                                    if (typeDef == typeof(Dictionary<,>) && ((IDictionary<string, object>)jiraFieldValue).ContainsKey("id"))
                                    {
                                        valueStr = ((IDictionary<string, object>)jiraFieldValue)["id"].ToString();
                                    }
                                }
                                else
                                {
                                    if (string.IsNullOrEmpty(jiraFieldValue.ToString().Trim()))
                                        break;
                                    valueStr = jiraFieldValue.ToString();
                                }
                            }
                            break;
                        
                        case "LookupArray":
                            {
                                var lookupArray = jiraFieldValue as JsonArray;
                                if (lookupArray != null)
                                {
                                    // Only dictionary elements that have an "id" key are kept, and
                                    // their ids are joined with ", ".
                                    valueStr = string.Join(", ", lookupArray.OfType<Dictionary<string, object>>().Where(item => item.ContainsKey("id")).Select(item => item["id"]));
                                }
                            }
                            break;

                        case "Status":
                            {
                                // Status, Priority and Resolution expect the typed DTO from the
                                // deserializer. Any other value throws, and the catch below logs
                                // it and returns null.
                                if (jiraFieldValue is ResponseDTO.Status)
                                {
                                    valueStr = ((ResponseDTO.Status)(jiraFieldValue)).Id.ToString();
                                }
                                else
                                {
                                    throw new ArgumentException("Use StatusLookup mapping type only for status field.");
                                }
                            }
                            break;

                        case "Priority":
                            {
                                if (jiraFieldValue is ResponseDTO.Priority)
                                {
                                    valueStr = ((ResponseDTO.Priority)(jiraFieldValue)).Id.ToString();
                                }
                                else
                                {
                                    throw new ArgumentException("Use PriorityLookup mapping type only for priority field.");
                                }
                            }
                            break;

                        case "Resolution":
                            {
                                if (jiraFieldValue is ResponseDTO.Resolution)
                                {
                                    valueStr = ((ResponseDTO.Resolution)(jiraFieldValue)).Id.ToString();
                                }
                                else
                                {
                                    throw new ArgumentException("Use ResolutionLookup mapping type only for resolution field");
                                }
                            }
                            break;
                        
                        case "User":
                            {
                                // A typed User and a raw dictionary both reduce to the user name.
                                // Any other shape leaves null.
                                if (jiraFieldValue is User)
                                {
                                    valueStr = ((User)jiraFieldValue).Name;
                                }
                                else if (jiraFieldValue is Dictionary<string, object>)
                                {
                                    var user = User.FromDictionary((Dictionary<string, object>)jiraFieldValue);
                                    valueStr = user.Name;
                                }
                            }
                            break;

                        default:
                            {
                                valueStr = jiraFieldValue.ToString();
                            }
                            break;
                    }
                }
            }
            catch (Exception ex)
            {
                // The message names the field, its raw value and the target type, so the log shows
                // which mapping failed.
                var message = string.Format("Filed to convert the value of the {0} field ({1}) to the {2} type (converting JIRA item data to the internal format). {3}", jiraFieldName, jiraFieldValue != null ? jiraFieldValue.ToString().ToString(new CultureInfo(_cultureInfoName)) : string.Empty, jiraFieldType, ex.Message);
                _logManager.WriteMessageToLog(message, "Parse", "Failure");
                return null;
            }

            return valueStr;
        }

        /// <summary>
        /// The mapping type must be String, which gives names, or LookupArray, which gives ids, and
        /// the values are joined with ", ". For example, components A (id 1) and B (id 2) give "A,
        /// B" or "1, 2". A null value or another field name gives an empty string.
        /// </summary>
        private string ConvertRemoteComponentOrRemoteVersionToString(string fieldName, object fieldValue, string fieldType)
        {
            // Reads as: the type is neither String nor LookupArray.
            if (new[] { "String", "LookupArray" }.All(s => fieldType != s))
                throw new RestException("Use only String or Lookup Array type for {0} field.", GetReadableFieldName(fieldName));

            if (fieldValue != null)
            {
                switch (fieldName.ToLower())
                {
                    case "components":
                        {
                            // The cast assumes the deserializer produced a List of Component for
                            // this field.
                            return string.Join(", ", ((List<Component>)fieldValue).Select(x => fieldType == "String" ? x.Name : x.Id.ToString()));
                        }
                    case "fixversions":
                    case "versions":
                        {
                            return string.Join(", ", ((List<ResponseDTO.Version>)fieldValue).Select(x => fieldType == "String" ? x.Name : x.Id.ToString()));
                        }
                }
            }
            return string.Empty;
        }

        /// <summary>
        /// Builds the create body from the project key and issue type, then adds each sync-object
        /// key that is both mapped and present in the metadata, under the metadata's own key name.
        /// Fields that fail the metadata check are logged and skipped, and null values are left
        /// out. Returns the new issue id.
        /// </summary>
        public string AddItem(ISyncObject item)
        {
            var issue = new RequestDTO.Issue();

            Dictionary<string, object> fields = new Dictionary<string, object>
            {
                {"project", new { key = _projectKey }},
                {"issuetype", new { name = _entityName }}
            };

            issue.fields = fields;

            // This ContainsKey uses the dictionary's own comparer, while
            // CheckMetadataAndGetProperKey matches without case.
            var mappingKeys = item.GetKeys().Where(key => _mappingFieldsAndTypes.ContainsKey(key) && _fieldMetadata.ContainsKey(key));
            
            foreach (var jskFieldName in mappingKeys)
            {
                string jskFieldType = _mappingFieldsAndTypes[jskFieldName];
                try
                {
                    var jiraFieldName = CheckMetadataAndGetProperKey(jskFieldName, jskFieldType);
                    var value = ParseFieldValueByTypeFromSyncObject(jskFieldName, item.GetFieldValue(jskFieldName), jskFieldType);
                    if (value != null)
                    {
                        // A null value is left out, so the field keeps JIRA's default instead of
                        // being set to null.
                        issue.fields.Add(jiraFieldName, value);
                    }
                }
                catch (MetadataNotMatchedException ex)
                {
                    _logManager.WriteMessageToLog(ex.Message, "Add", "Warning");
                }
            }

            RestRequest request = new RestRequest("issue", Method.POST);
            request.AddJsonBody(issue);

            IRestResponse<ResponseDTO.Issue> restResponse = _restClient.Execute<ResponseDTO.Issue>(request);
            // 400 is turned into an error carrying the response body. Other failures go through
            // the general error handler.
            if (restResponse.StatusCode == HttpStatusCode.BadRequest)
            {
                throw new Exception(string.Format("Failed to create an item in JIRA.{0}", restResponse.Content));
            }

            // Both 201 and 200 count as success.
            if (restResponse.StatusCode != HttpStatusCode.Created && restResponse.StatusCode != HttpStatusCode.OK)
            {
                restResponse.HandleRestGeneralError("Error while creating an item in JIRA.", _deserializer);
            }

            return restResponse.Data.Id;
        }

        /// <summary>
        /// Turns an inner string into the object shape that JIRA's JSON expects for the mapping
        /// type. Returning null tells the callers to leave the field out of the request.
        /// </summary>
        private object ParseFieldValueByTypeFromSyncObject(string jiraFieldName, string jiraFieldValue, string jiraFieldType)
        {
            object resultValue = null;

            switch (jiraFieldType)
            {
                case "RichText":
                    // A blank value becomes an empty string, which clears the field; other text
                    // has its HTML stripped.
                    resultValue = string.IsNullOrWhiteSpace(jiraFieldValue) ? string.Empty : RemoveHtmlTags(jiraFieldValue);
                    break;

                case "StringArray":
                    if (string.IsNullOrWhiteSpace(jiraFieldValue))
                    {
                        resultValue = new List<string>();
                    }
                    else
                    {
                        // Splits only on comma followed by a space. For example, "a, b" gives
                        // ["a","b"], while "a,b" stays a single element.
                        var stringsArray = jiraFieldValue.Split(new[] { ", " }, StringSplitOptions.RemoveEmptyEntries);
                        resultValue = stringsArray.Select(x => x.Trim()).ToList();
                    }
                    break;

                case "String":
                    if (!string.IsNullOrWhiteSpace(jiraFieldValue))
                    {
                        // These field names are compared exactly, in lowercase. Their values
                        // become name objects, so "A, B" gives [{name:"A"},{name:"B"}], and a
                        // blank value gives an empty list that clears the field.
                        switch (jiraFieldName)
                        {
                            case "components":
                            case "fixversions":
                            case "versions":
                                var stringList = jiraFieldValue.Split(',');
                                resultValue =
                                    stringList.Select(x => new { name = x.Trim() }).
                                        ToList();
                                break;
                            default:
                                resultValue = jiraFieldValue;
                                break;
                        }
                    }
                    else
                    {
                        switch (jiraFieldName)
                        {
                            case "components":
                            case "fixversions":
                            case "versions":
                                resultValue = new List<object>();
                                break;
                            default:
                                resultValue = string.Empty;
                                break;
                        }

                    }
                    break;

                case "DateTime":
                    if (!string.IsNullOrWhiteSpace(jiraFieldValue))
                    {
                        // The inner value is UTC in the fixed inner format. A blank value leaves
                        // null, so the date is not sent.
                        var dateTimeValue = DateTime.ParseExact(jiraFieldValue, "yyyy/MM/dd HH:mm:ss.fff",
                                                                new CultureInfo(_cultureInfoName),
                                                                DateTimeStyles.None);

                        // Shifts the UTC time by the server offset and labels it with that offset,
                        // so the same instant is expressed in server local time. For example,
                        // 08:00 UTC at +02:00 becomes 10:00+02:00.
                        var dtOffset = new DateTimeOffset(dateTimeValue + _serverTimeOffset, _serverTimeOffset);
                        if (string.Equals(jiraFieldName, "DueDate", StringComparison.CurrentCultureIgnoreCase) ||
                            string.Equals(jiraFieldName, "Created", StringComparison.CurrentCultureIgnoreCase) ||
                            string.Equals(jiraFieldName, "Updated", StringComparison.CurrentCultureIgnoreCase))
                        {
                            // For these three names the result is a DateTime equal to the UTC
                            // value minus the offset. For example, 08:00 with a +02:00 offset
                            // gives 06:00.
                            resultValue = dateTimeValue.Add(-_serverTimeOffset);
                        }
                        else
                            resultValue =
                                dtOffset.ToString("yyyy'-'MM'-'dd'T'HH':'mm':'ss'.'fff", CultureInfo.InvariantCulture)
                                +
                                ((dtOffset.Offset < TimeSpan.Zero) ? "-" : "+") +
                                dtOffset.Offset.ToString("hhmm");
                    }
                    break;

                case "Lookup":
                    // A null value is sent as an empty id, and any other value is sent exactly as
                    // given, whitespace included.
                    if (jiraFieldValue == null)
                        resultValue = new { id = "" };
                    else
                        resultValue = new { id = jiraFieldValue };
                    break;

                case "LookupArray":
                    if (!string.IsNullOrWhiteSpace(jiraFieldValue))
                    {
                        // The value is split on ", " exactly. For example, "1, 2" gives
                        // [{id:"1"},{id:"2"}], and a blank value gives an empty list that clears
                        // the field.
                        string[] lookupArray = jiraFieldValue.Split(new[] { ", " }, StringSplitOptions.RemoveEmptyEntries);
                        resultValue = lookupArray.Select(x => new { id = x.Trim() }).ToList();
                    }
                    else
                    {
                        resultValue = new List<object>();
                    }
                    break;

                case "Status":
                    // Sent as the raw id. UpdateItem never reaches this for status, because it
                    // turns status into workflow transitions.
                    if (!string.IsNullOrWhiteSpace(jiraFieldValue))
                        resultValue = jiraFieldValue;
                    break;

                case "Resolution":
                case "Priority":
                    if (jiraFieldValue != null)
                        resultValue = new { id = jiraFieldValue };
                    break;

                case "Numeric":
                    if (!string.IsNullOrWhiteSpace(jiraFieldValue))
                    {
                        var doubleValue = double.Parse(jiraFieldValue, NumberStyles.Float, new CultureInfo(_cultureInfoName));
                        resultValue = doubleValue;
                    }
                    break;

                case "User":
                    // Always produces a name object, even when the value is null.
                    resultValue = new { name = jiraFieldValue };
                    break;

                default:
                    if (jiraFieldValue != null)
                        resultValue = jiraFieldValue;
                    break;
            }
            return resultValue;
        }

        /// <summary>
        /// Swallows any exception and returns the name unchanged. GetItemsFromDate uses it to build
        /// the requested field list, where a mismatch must not stop the search.
        /// </summary>
        private string CheckMetadataAndGetProperKeyNoException(string jiraFieldName, string jiraFieldType)
        {
            try
            {
                return CheckMetadataAndGetProperKey(jiraFieldName, jiraFieldType);
            }
            catch (Exception)
            {
                return jiraFieldName;
            }
        }

        /// <summary>
        /// Finds the field in the current metadata without regard to case and returns the
        /// metadata's own spelling of the key, for example "Summary" becomes "summary". A missing
        /// field or a type that does not fit throws MetadataNotMatchedException, which callers log
        /// and skip.
        /// </summary>
        private string CheckMetadataAndGetProperKey(string jiraFieldName, string jiraFieldType)
        {
            if (!_fieldMetadata.Any(kvp => string.Equals(kvp.Key, jiraFieldName, StringComparison.CurrentCultureIgnoreCase)))
            {
                var jiraReadableFieldName = GetReadableFieldName(jiraFieldName);
                throw new MetadataNotMatchedException(string.Format("No metadata found for the field '{0}'. The changes made to the field will not be saved to JIRA", jiraReadableFieldName));
            }

            var field = _fieldMetadata.First(kvp => string.Equals(kvp.Key, jiraFieldName, StringComparison.CurrentCultureIgnoreCase));

            var jfm = field.Value;

            // Fields whose schema type is user must be mapped as User.
            if (jfm.Schema["type"].ToLower() == "user" && jiraFieldType != "User")
                throw new MetadataNotMatchedException(string.Format("The field '{0}' should be mapped as the type '{1}'.", jfm.Name, "User"));
            // Custom fields with a list of allowed values must use a lookup mapping type, as
            // decided by FieldType.IsLookupType.
            if (jfm.Schema.ContainsKey("customId") && jfm.AllowedValuesList != null && jfm.AllowedValuesList.Any() &&
                !FieldType.IsLookupType(jiraFieldType))
                throw new MetadataNotMatchedException(string.Format("The field '{0}' should be mapped as the type '{1}'.", jfm.Name, "Lookup"));

            return _fieldMetadata.First(kvp => string.Equals(kvp.Key, jiraFieldName, StringComparison.CurrentCultureIgnoreCase)).Key;
        }

        /// <summary>
        /// Finds the display name by looking up the id among the values of GetNameFieldsForMapping.
        /// Those values are lowercase, and First throws when no entry matches.
        /// </summary>
        private string GetReadableFieldName(string jiraFieldName)
        {
            return GetNameFieldsForMapping().Where(kvp => kvp.Value == jiraFieldName).Select(kvp => kvp.Key).First();
        }

        /// <summary>
        /// Removes every tag and every &amp;nbsp; entity, trims the result, then collapses runs of
        /// two or more whitespace characters into one space. For example,
        /// "&lt;p&gt;One&lt;/p&gt;\n\n&lt;p&gt;Two&lt;/p&gt;" becomes "One Two". Other entities
        /// such as &amp;amp; are kept, and a null or blank input is returned unchanged.
        /// </summary>
        private string RemoveHtmlTags(string htmlText)
        {
            if (string.IsNullOrWhiteSpace(htmlText))
                return htmlText;
            var strippedValue = Regex.Replace(htmlText, "<[^>]+>|&nbsp;", "").Trim();
            return Regex.Replace(strippedValue, @"\s{2,}", " ");
        }

        /// <summary>
        /// Fetched on first use and kept. A stored zero counts as not fetched, so a server answer
        /// of 0 would be asked for again on each access.
        /// </summary>
        private int MaxSearchPageSize
        {
            get
            {
                if (_maxSearchPageSize == 0)
                {
                    _maxSearchPageSize = GetMaxSearchPageSize();
                }
                return _maxSearchPageSize;
            }
        }

        private int GetMaxSearchPageSize()
        {
            // Search limit is set to 10 by default if API request was not succesfull
            var result = 10;
            // Reads the user preference jira.search.views.default.max.
            var request = new RestRequest("mypreferences", Method.GET);
            request.AddParameter("key", "jira.search.views.default.max");
            var restResponse = _restClient.Execute(request);
            if (restResponse.StatusCode != HttpStatusCode.OK)
            {
                return result;
            }
            // The response body is expected to be just the number; text that is not a number makes
            // int.Parse throw.
            result = int.Parse(restResponse.Content);
            return result;
        }

        /// <summary>
        /// Pages through the issues of the current project and type whose update field is later
        /// than dateFrom, ordered by id, and converts each one. A 400 returns whatever was
        /// collected so far without an error. The elapsed load time is logged at the end.
        /// </summary>
        public List<ISyncObject> GetItemsFromDate(DateTimeOffset dateFrom)
        {
            var itemsPerPage = MaxSearchPageSize;
            var startAt = 0;
            var watcher = new Stopwatch();
            watcher.Start();

            // MinValue is passed through unshifted. Any other value becomes the wall-clock time at
            // the server offset, so 08:00 UTC at +02:00 is filtered as 10:00.
            var fromDateWithOffset = dateFrom == DateTimeOffset.MinValue ? DateTime.MinValue : dateFrom.UtcDateTime + _serverTimeOffset;

            // The date is written only to the minute, so seconds in dateFrom are dropped from the
            // filter.
            var filterString = string.Format("project = '{0}' AND type = '{1}' AND {2} > '{3}' ORDER BY Id",
                                  EscapeJqlValue(_projectKey),
                                  EscapeJqlValue(_entityName),
                                  string.IsNullOrEmpty(_dateUpdatedFieldName) ? "updated" : _dateUpdatedFieldName,
                                  fromDateWithOffset.ToString("yyyy-MM-dd HH:mm", new CultureInfo(_cultureInfoName)));

            var allItems = new List<ISyncObject>();
            IRestResponse<JqlSearchResponse> response;
            
            do
            {
                var request = new RestRequest("search", Method.GET);
                request.AddParameter("jql", filterString);
                request.AddParameter("startAt", startAt);
                request.AddParameter("maxResults", itemsPerPage);
                
                // Without mappings no field list is sent and JIRA returns its default set of
                // fields.
                if (_mappingFieldsAndTypes.Count > 0)
                {
                    // The names are resolved to the metadata's key spelling where possible. Names
                    // that fail the check are requested as they are instead of stopping the
                    // search.
                    var fields = _mappingFieldsAndTypes.Select(kvp => CheckMetadataAndGetProperKeyNoException(kvp.Key, kvp.Value)).ToList();
                    fields.Add(_dateUpdatedFieldName.ToLower());
                    request.AddParameter("fields", string.Join(",", fields));
                }

                response = _restClient.Execute<JqlSearchResponse>(request);

                if (response.StatusCode == HttpStatusCode.BadRequest)
                {
                    return allItems;
                }

                if (response.StatusCode != HttpStatusCode.OK)
                {
                    response.HandleRestGeneralError("Error while loading issues from JIRA.", _deserializer);
                }

                // An empty page stops the loop even if Total suggested that more issues remain.
                if (response.Data.Issues == null || !response.Data.Issues.Any())
                {
                    break;
                }

                allItems.AddRange(response.Data.Issues.Select(ConvertFromRemoteIssue));

                // The loop continues while startAt is at most Total. For example, with a Total of
                // 25 and a page size of 10, requests start at 0, 10 and 20, and then 30 ends the
                // loop.
                startAt += itemsPerPage;
            }
            while (startAt <= response.Data.Total);

            watcher.Stop();
            _logManager.WriteMessageToLog(string.Format("Loaded {0} JIRA items for {1} seconds.", allItems.Count, watcher.Elapsed.TotalSeconds.ToString("#0", new CultureInfo(_cultureInfoName))), "Load", "Information");

            return allItems;
        }

        /// <summary>
        /// Sends PUT with every mapped key of the sync object except issuekey. Status and
        /// resolution are not sent as field values; they trigger workflow transitions through
        /// UpdateStatus. Fields that fail the metadata check are logged and skipped. The PUT is
        /// sent even when no field qualifies, with an empty fields object. isUpdateOriginalId is
        /// not read here.
        /// </summary>
        public void UpdateItem(ISyncObject syncObject, string idItem, bool isUpdateOriginalId = false)
        {
            
            var request = new RestRequest("issue/{issueId}", Method.PUT);

            request.AddUrlSegment("issueId", idItem);

            var issue = new RequestDTO.Issue {fields = new Dictionary<string, object>()};

            var mappingKeys = syncObject.GetKeys().Where(key => _mappingFieldsAndTypes.ContainsKey(key) && key.ToLower() != "issuekey");
            
            foreach (var jskFieldName in mappingKeys)
            {
                // The issue is read again for each of these two keys, so when both are present the
                // second pass compares against the status left by the first.
                if (jskFieldName == "status" || jskFieldName == "resolution")
                {
                    RestRequest requestStatus = new RestRequest("issue/{issueId}", Method.GET);
                    requestStatus.AddUrlSegment("issueId", idItem);
                    var jiraItem = _restClient.Execute<Issue>(requestStatus).Data;
                       
                    if (jiraItem.Fields.ContainsKey("status"))
                    {
                        // The cast assumes the deserializer stored a Status DTO under "status".
                        // Its id is compared as a string against the sync object's status value.
                        ResponseDTO.Status jiraStatus = (ResponseDTO.Status) (jiraItem.Fields["status"]);
                        UpdateStatus(jiraStatus.Id.ToString(), syncObject.GetFieldValue("status"),
                                     syncObject.GetFieldValue("resolution"), idItem);
                    }
                       
                    continue;
                }

                try
                {
                    
                    // Fields are added under the metadata's key spelling, not the sync object's.
                    var jiraFieldName = CheckMetadataAndGetProperKey(jskFieldName, _mappingFieldsAndTypes[jskFieldName]);

                    var value = ParseFieldValueByTypeFromSyncObject(jskFieldName,
                                                           syncObject.GetFieldValue(jskFieldName), _mappingFieldsAndTypes[jskFieldName]);

                    // Only add fields with data
                    if (value != null)
                    {
                        issue.fields.Add(jiraFieldName, value);
                    }
                    
                }
                catch (MetadataNotMatchedException ex)
                {
                    _logManager.WriteMessageToLog(ex.Message, "Update", "Warning");
                    continue;
                }
            }

            request.AddJsonBody(issue);

            var restResponse = _restClient.Execute(request);

            // Any status other than 200 or 204 is reported as a failed edit.
            if (restResponse.StatusCode == HttpStatusCode.BadRequest)
            {
                throw new Exception(string.Format("Unable to update the issue with id '{0}':{1}.", idItem, restResponse.Content));
            }

            if (restResponse.StatusCode != HttpStatusCode.NoContent && restResponse.StatusCode != HttpStatusCode.OK)
            {
                throw new Exception(string.Format("Unable to update the issue with id '{0}' (status {1}):{2}.", idItem, restResponse.StatusCode, restResponse.Content));
            }
        }

        /// <summary>
        /// Does nothing when the current and target status ids are equal as strings. Otherwise it
        /// finds the chain of transitions that leads to the target and posts them in order. When
        /// that chain needs a resolution and none is given, it logs a warning and changes nothing.
        /// newStatus must parse as an integer, or Int32.Parse throws.
        /// </summary>
        private void UpdateStatus(string oldStatus, string newStatus, string resolution, string jiraKey)
        {
            if (oldStatus != newStatus)
            {
                var requiredResolution = false;
                // An unreachable target gives an empty chain, so the loop below posts nothing and
                // the status stays unchanged without an error.
                var actionArray = GetActionArrayFromWorkflow(oldStatus, Int32.Parse(newStatus), ref requiredResolution);
                if (requiredResolution && string.IsNullOrWhiteSpace(resolution))
                {
                    _logManager.WriteMessageToLog("Could not change an issue status. Please check that the resolution field is filled in.", "Update", "Warning");
                    return;
                }

                foreach (string action in actionArray)
                {
                    var issue = new RequestDTO.Issue();
                    if (requiredResolution)
                    {
                        // When a resolution is required it is sent with every transition in the
                        // chain, not only the closing one.
                        issue.fields = new Dictionary<string, object> { { "resolution", new { id = resolution } } };
                    }
                    issue.transition = new { id = action };

                    var request = new RestRequest("issue/{issueKey}/transitions", Method.POST);
                    request.AddUrlSegment("issueKey", jiraKey);
                    request.AddJsonBody(issue);

                    var restResponse = _restClient.Execute(request);

                    // 400 and 404 get their own messages. Any other status but 204 is reported as a
                    // failed transition, and the later transitions are not attempted.
                    if (restResponse.StatusCode == HttpStatusCode.BadRequest)
                    {
                        throw new Exception("Unable to performs transition. The transition was not specified.");
                    }
                    if (restResponse.StatusCode == HttpStatusCode.NotFound)
                    {
                        throw new Exception(string.Format("The issue does not exist, or the user does not have permission to view it. The issue id: '{0}'.", jiraKey));
                    }

                    if (restResponse.StatusCode != HttpStatusCode.NoContent)
                    {
                        restResponse.HandleRestGeneralError("Unable to perform transition.", _deserializer);
                    }

                }
            }
        }

        /// <summary>
        /// Breadth-first search from existingStatus over the workflow arcs. It marks each status
        /// with its distance from the start, stops at the first wave that contains newStatus, then
        /// walks back from the target through arcs whose start status is one step closer. The
        /// result is the arc ids in forward order, or an empty array when the target cannot be
        /// reached. needResolution is set when any arc on the path is named "close issue" or
        /// "resolve issue", ignoring case.
        /// </summary>
        private IEnumerable<string> GetActionArrayFromWorkflow(string existingStatus, int newStatus, ref bool needResolution)
        {
            #region Init properties for algotithm

            //Read as Dictionary<StatusId, Mark>
            var wMarks = JiraWorkflowNodes.Select(item => item.EndStatusId).Distinct().ToDictionary(s => s, s => -1);

            //If existing status is first. Then means it doesn't have incoming arcs.
            if (wMarks.All(item => item.Key != existingStatus))
            {
                wMarks.Add(existingStatus, -1);
            }
            // The current wave starts with only the existing status, which is marked 0 below.
            var nodesWave = new List<string>() { existingStatus };
            var nodesWaveNext = new List<string>();
            var labelCounter = 0;

            // Mark -1 means not reached yet. Every other mark is the number of transitions from
            // the start.
            wMarks[existingStatus] = 0;

            #endregion

            #region Heart of algorithm
            //Find min distance to the node from the first node

            while (nodesWave.Any())
            {
                // For example, with arcs a 1→3, b 3→5, c 1→4 and d 4→5, searching from 1 to 5
                // gives wave {1}, then {3,4} marked 1, then {5} marked 2.
                foreach (var strOldFrontMember in nodesWave)
                {
                    // Go by arcs, starting from the strOldFrontMember
                    foreach (var strOut in JiraWorkflowNodes.Where(arc => arc.StartStatusId == strOldFrontMember).Select(arc => arc.EndStatusId).Where(s1 => wMarks[s1] == -1))
                    {
                        // Every status reached in this wave gets the same mark. The lazy Where
                        // reads marks as it goes, so a status reached by two arcs is added only
                        // once.
                        wMarks[strOut] = labelCounter + 1;
                        nodesWaveNext.Add(strOut);
                    }
                }
                // No new status was reached, so the target cannot be reached from the existing
                // status.
                if (!nodesWaveNext.Any())
                    return new string[]{};

                // Stopping here leaves the target's mark equal to the length of a shortest path.
                if (nodesWaveNext.Any(s => s == newStatus.ToString()))
                    break;

                nodesWave = nodesWaveNext;
                nodesWaveNext = new List<string>();
                labelCounter++;
            }
            #endregion

            #region Search of shortest path
            //Path in reverse sequence.
            var returnArray = new List<string>();

            //Process each issue's status from end.
            string current = newStatus.ToString();
            // Reset here so that only arcs on the chosen path can set it.
            needResolution = false;
            while (current != existingStatus)
            {
                // Get the arc, when the start state has the less mark in the wMarks
                var arcWithMinMark = JiraWorkflowNodes
                    .First(arc => arc.EndStatusId == current && wMarks.ContainsKey(arc.StartStatusId) && wMarks[arc.StartStatusId] == wMarks[current] - 1);
                returnArray.Add(arcWithMinMark.ArcId);

                current = arcWithMinMark.StartStatusId;
                if (arcWithMinMark.ArcName.ToLower() == "close issue" | arcWithMinMark.ArcName.ToLower() == "resolve issue")
                {
                    needResolution = true;
                }
            }
            #endregion

            // Ids were collected from the target backwards, so reversing them gives the order to
            // post them in, [a, b] in the example.
            returnArray.Reverse();
            return returnArray.ToArray();
        }
        #endregion
    }
}
