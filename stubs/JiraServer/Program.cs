// Stand-in for a JIRA server's REST API (rest/api/2/) as brateRo's RestJiraSyncManager uses it.
// It listens on http://127.0.0.1:<port>/ and keeps its data in
// memory. Project, issue type, fields, users, priorities, resolutions, statuses and transitions
// come from a JSON file (JiraServer.json beside the program, or the second argument).
// Start: mono JiraServer.exe <port> [config.json]
using System;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Text;
using System.Text.RegularExpressions;
using System.Web.Script.Serialization;

namespace JiraServer
{
    /// <summary>An answer other than 200: status and JIRA's error body.</summary>
    internal class Fail : Exception
    {
        public readonly int Status;
        public readonly string Field;
        public Fail(int status, string message, string field = null) : base(message) { Status = status; Field = field; }
    }

    internal class Issue
    {
        public int Id;
        public string Key, Status;
        public DateTimeOffset Created, Updated;
        public object Creator, Resolution;
        public Dictionary<string, object> Fields = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        public List<Dictionary<string, object>> Histories = new List<Dictionary<string, object>>();
        public List<Dictionary<string, object>> Comments = new List<Dictionary<string, object>>();
        public List<Dictionary<string, object>> Attachments = new List<Dictionary<string, object>>();
    }

    internal static class Program
    {
        static readonly JavaScriptSerializer Json = new JavaScriptSerializer { MaxJsonLength = int.MaxValue };
        static readonly StringComparison Ci = StringComparison.OrdinalIgnoreCase;
        static readonly CultureInfo Inv = CultureInfo.InvariantCulture;
        static Dictionary<string, object> Config, Project, IssueType;
        static List<Dictionary<string, object>> Users, Metas;
        static TimeSpan Offset;
        static string Base;
        static readonly List<Issue> Issues = new List<Issue>();
        static readonly Dictionary<string, byte[]> Files = new Dictionary<string, byte[]>();
        static int nextIssueId = 10000, nextChildId = 10000, nextNumber = 1;

        static void Main(string[] args)
        {
            var port = int.Parse(args[0]);
            var configPath = args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "JiraServer.json");
            Config = (Dictionary<string, object>)Json.DeserializeObject(File.ReadAllText(configPath));
            Project = (Dictionary<string, object>)Config["project"];
            IssueType = (Dictionary<string, object>)Config["issueType"];
            Users = List(Config["users"]);
            Metas = List(Config["fields"]);
            // Server-local time: the configured UTC offset, else this machine's.
            Offset = Config.ContainsKey("utcOffset") ? TimeSpan.Parse(((string)Config["utcOffset"]).TrimStart('+'), Inv) : DateTimeOffset.Now.Offset;
            Base = string.Format("http://127.0.0.1:{0}", port);
            var listener = new HttpListener();
            listener.Prefixes.Add(Base + "/");
            listener.Start();
            Console.WriteLine("JIRA stand-in listening on {0}/", Base);
            while (true)
            {
                var context = listener.GetContext();
                try { Handle(context); }
                catch (Exception e) { Console.WriteLine("Answer not sent: " + e.Message); }
            }
        }

        static void Handle(HttpListenerContext context)
        {
            var request = context.Request;
            var response = context.Response;
            int status = 200;
            object body = null;
            try
            {
                var user = SignIn(request.Headers["Authorization"]);
                if (user == null) { response.AddHeader("WWW-Authenticate", "Basic realm=\"JIRA\""); throw new Fail(401, "Authentication failed: unknown user name or wrong password."); }
                body = Route(request, user, ref status);
            }
            catch (Fail f)
            {
                status = f.Status;
                body = D("errorMessages", f.Field == null ? new[] { f.Message } : new string[0], "errors", f.Field == null ? D() : D(f.Field, f.Message));
            }
            catch (Exception e) { status = 500; body = D("errorMessages", new[] { e.Message }, "errors", D()); }
            Console.WriteLine("{0} {1} -> {2}", request.HttpMethod, request.Url.PathAndQuery, status);
            response.StatusCode = status;
            var bytes = body as byte[] ?? (status == 204 ? new byte[0] : Encoding.UTF8.GetBytes(body as string ?? Json.Serialize(body)));
            if (!(body is byte[])) response.ContentType = "application/json;charset=UTF-8";
            response.ContentLength64 = bytes.Length;
            response.OutputStream.Write(bytes, 0, bytes.Length);
            response.Close();
        }

        static Dictionary<string, object> SignIn(string header)
        {
            if (header == null || !header.StartsWith("Basic ", Ci)) return null;
            var pair = Encoding.UTF8.GetString(Convert.FromBase64String(header.Substring(6).Trim())).Split(new[] { ':' }, 2);
            return Users.FirstOrDefault(u => (string)u["name"] == pair[0] && u.ContainsKey("password") && pair.Length == 2 && (string)u["password"] == pair[1]);
        }

        static object Route(HttpListenerRequest request, Dictionary<string, object> user, ref int status)
        {
            var path = request.Url.AbsolutePath;
            var m = request.HttpMethod;
            var q = request.QueryString;
            var content = Regex.Match(path, "^/secure/attachment/([^/]+)");
            if (content.Success && m == "GET")
                return Files.ContainsKey(content.Groups[1].Value) ? Files[content.Groups[1].Value] : Throw(404, "The attachment does not exist.");
            if (!path.StartsWith("/rest/api/2/")) throw new Fail(404, "Not found.");
            var p = path.Substring(12).TrimEnd('/').Split('/').Select(Uri.UnescapeDataString).ToArray();
            var route = m + " " + string.Join("/", p.Select((s, i) => i > 0 && s != "createmeta" && (p[i - 1] == "issue" || p[i - 1] == "comment" || p[i - 1] == "attachment") ? "#" : s));
            switch (route)
            {
                case "GET serverInfo":
                    // The version 7.0.0 and the build number are fixed here, and the build date is
                    // the current time, while JIRA reports its real version, build and build date.
                    return D("baseUrl", Base, "version", "7.0.0", "versionNumbers", new[] { 7, 0, 0 }, "buildNumber", 70000, "buildDate", Fmt(Now()), "serverTime", Fmt(Now()), "scmInfo", "stand-in", "serverTitle", "JIRA stand-in");
                case "GET field":
                    return Fields();
                case "GET issue/createmeta":
                    return CreateMeta(q["projectKeys"], q["issuetypeNames"], (q["expand"] ?? "").Contains("projects.issuetypes.fields"));
                case "GET mypreferences":
                    return q["key"] == "jira.search.views.default.max" ? Convert.ToString(Config["searchPageSize"], Inv) : Throw(404, "No preference with that key.");
                case "GET search":
                    return Search(q["jql"], Int(q["startAt"], 0), Int(q["maxResults"], 50), q["fields"]);
                case "POST search":
                    var s = ReadJson(request);
                    return Search((string)s["jql"], Int(Get(s, "startAt"), 0), Int(Get(s, "maxResults"), 50), s.ContainsKey("fields") ? string.Join(",", List<object>(s["fields"])) : null);
                case "GET issue/#":
                    return Render(Find(p[1]), q["fields"], (q["expand"] ?? "").Contains("changelog"));
                case "POST issue":
                    status = 201;
                    return Create(ReadJson(request), user);
                case "PUT issue/#":
                    Edit(Find(p[1]), Get(ReadJson(request), "fields") as Dictionary<string, object>, user);
                    status = 204;
                    return null;
                case "DELETE issue/#":
                    Issues.Remove(Find(p[1]));
                    status = 204;
                    return null;
                case "POST issue/#/transitions":
                    Transit(Find(p[1]), ReadJson(request), user);
                    status = 204;
                    return null;
                case "GET issue/#/comment":
                    var comments = Find(p[1]).Comments;
                    return D("startAt", 0, "maxResults", comments.Count, "total", comments.Count, "comments", comments);
                case "GET issue/#/comment/#":
                    return FindComment(Find(p[1]), p[3]);
                case "POST issue/#/comment":
                    status = 201;
                    return AddComment(Find(p[1]), ReadJson(request), user);
                case "PUT issue/#/comment/#":
                    return EditComment(Find(p[1]), FindComment(Find(p[1]), p[3]), ReadJson(request), user);
                case "DELETE issue/#/comment/#":
                    var issue = Find(p[1]);
                    issue.Comments.Remove(FindComment(issue, p[3]));
                    issue.Updated = Now();
                    status = 204;
                    return null;
                case "POST issue/#/attachments":
                    return Attach(Find(p[1]), request, user);
                case "GET attachment/#":
                    return FindAttachment(p[1]).Attachments.First(a => (string)a["id"] == p[1]);
                case "DELETE attachment/#":
                    var owner = FindAttachment(p[1]);
                    var attachment = owner.Attachments.First(a => (string)a["id"] == p[1]);
                    owner.Attachments.Remove(attachment);
                    Files.Remove(p[1]);
                    Change(owner, user, new[] { Item("Attachment", attachment["filename"], null) });
                    status = 204;
                    return null;
                case "GET user/assignable/search":
                    if (!string.Equals(q["project"], (string)Project["key"], Ci)) throw new Fail(404, string.Format("No project could be found with key '{0}'.", q["project"]));
                    // Only the project key is checked, and the user name filter is ignored, so
                    // every configured user counts as assignable; JIRA filters by the name and by
                    // who may be assigned in the project.
                    return Users.Skip(Int(q["startAt"], 0)).Take(Int(q["maxResults"], 50)).Select(UserJson).ToList();
                case "GET priority":
                case "GET resolution":
                case "GET status":
                    return List(Config[p[0] == "status" ? "statuses" : p[0] == "priority" ? "priorities" : "resolutions"]).Select(v => Self(v, p[0])).ToList();
            }
            // Any other path gets 404 here, GET issue/{id}/transitions among them, which JIRA
            // answers with the transitions open to the issue.
            throw new Fail(404, "No resource " + m + " " + path);
        }

        // ---- issues ----

        static Dictionary<string, object> Create(Dictionary<string, object> body, Dictionary<string, object> user)
        {
            var fields = Get(body, "fields") as Dictionary<string, object> ?? D();
            // Issues can be created only in the one configured project with the one configured
            // issue type, while a JIRA server holds many projects, each with several issue types.
            if (!string.Equals(Get(Get(fields, "project") as Dictionary<string, object>, "key") as string, (string)Project["key"], Ci))
                throw new Fail(400, "valid project is required", "project");
            if (!string.Equals(Get(Get(fields, "issuetype") as Dictionary<string, object>, "name") as string, (string)IssueType["name"], Ci))
                throw new Fail(400, "valid issue type is required", "issuetype");
            var values = Values(fields.Where(f => f.Key != "project" && f.Key != "issuetype"));
            foreach (var meta in Metas.Where(meta => Get(meta, "required") is bool && (bool)meta["required"] && (!values.ContainsKey((string)meta["id"]) || values[(string)meta["id"]] == null)))
                throw new Fail(400, string.Format("{0} is required.", meta["name"]), (string)meta["id"]);
            var issue = new Issue { Id = nextIssueId++, Key = Project["key"] + "-" + nextNumber++, Status = (string)Config["initialStatus"], Created = Now(), Creator = UserJson(user) };
            issue.Updated = issue.Created;
            foreach (var meta in Metas) issue.Fields[(string)meta["id"]] = Type(meta) == "array" ? new List<object>() : null;
            foreach (var v in values) issue.Fields[v.Key] = v.Value;
            Issues.Add(issue);
            return D("id", issue.Id.ToString(Inv), "key", issue.Key, "self", Base + "/rest/api/2/issue/" + issue.Id);
        }

        /// <summary>
        /// Only the fields member of the body is read; the update member, in which JIRA takes set,
        /// add and remove operations, has no effect here.
        /// </summary>
        static void Edit(Issue issue, Dictionary<string, object> fields, Dictionary<string, object> user)
        {
            var values = Values(fields ?? D());
            Change(issue, user, values.Where(v => Shown(issue.Fields[v.Key]) != Shown(v.Value)).Select(v => Item(FieldName(v.Key), Shown(issue.Fields[v.Key]), Shown(v.Value))).ToList());
            foreach (var v in values) issue.Fields[v.Key] = v.Value;
        }

        /// <summary>Moves the status along a configured transition that starts at the current status.</summary>
        static void Transit(Issue issue, Dictionary<string, object> body, Dictionary<string, object> user)
        {
            var id = Convert.ToString(Get(Get(body, "transition") as Dictionary<string, object>, "id"), Inv);
            var transition = List(Config["transitions"]).FirstOrDefault(t => (string)t["id"] == id && (string)t["from"] == issue.Status);
            if (transition == null) throw new Fail(400, string.Format("Transition '{0}' is not valid for the current state of issue {1}.", id, issue.Key));
            var items = new List<Dictionary<string, object>> { Item("status", StatusName(issue.Status), StatusName((string)transition["to"])) };
            // Of the fields sent with a transition only the resolution is applied here; JIRA also
            // sets the other fields of the transition screen.
            var resolutionId = Get(Get(Get(body, "fields") as Dictionary<string, object>, "resolution") as Dictionary<string, object>, "id");
            if (resolutionId != null)
            {
                var resolution = List(Config["resolutions"]).FirstOrDefault(r => (string)r["id"] == Convert.ToString(resolutionId, Inv));
                if (resolution == null) throw new Fail(400, "Resolution does not exist.", "resolution");
                items.Add(Item("resolution", Shown(issue.Resolution), resolution["name"]));
                issue.Resolution = Self(resolution, "resolution");
            }
            issue.Status = (string)transition["to"];
            Change(issue, user, items);
        }

        /// <summary>A history record with one item per changed field; the issue counts as updated.</summary>
        static void Change(Issue issue, Dictionary<string, object> user, IList<Dictionary<string, object>> items)
        {
            if (items.Count == 0) return;
            issue.Updated = Now();
            issue.Histories.Add(D("id", (nextChildId++).ToString(Inv), "author", UserJson(user), "created", Fmt(issue.Updated), "items", items));
        }

        static Dictionary<string, object> Item(string field, object from, object to)
        {
            return D("field", field, "fieldtype", field.StartsWith("customfield_") ? "custom" : "jira", "fromString", from, "toString", to);
        }

        static Dictionary<string, object> Render(Issue issue, string fieldList, bool changelog)
        {
            // Watches are always zero and subtasks always empty here, while JIRA gives the issue's
            // real watchers and subtasks.
            var all = new Dictionary<string, object>(issue.Fields)
            {
                ["project"] = Self(Project, "project"), ["issuetype"] = Self(IssueType, "issuetype"), ["status"] = Self(List(Config["statuses"]).First(s => (string)s["id"] == issue.Status), "status"),
                ["resolution"] = issue.Resolution, ["created"] = Fmt(issue.Created), ["updated"] = Fmt(issue.Updated), ["creator"] = issue.Creator,
                ["comment"] = D("startAt", 0, "maxResults", issue.Comments.Count, "total", issue.Comments.Count, "comments", issue.Comments),
                ["attachment"] = issue.Attachments, ["watches"] = D("watchCount", 0, "isWatching", false), ["subtasks"] = new object[0]
            };
            if (!all.ContainsKey("reporter")) all["reporter"] = issue.Creator;
            // An entry starting with a minus sign matches no field here, while JIRA reads it as
            // leaving that field out.
            var wanted = (fieldList ?? "*all").Split(',').Select(f => f.Trim()).ToList();
            var fields = all.Where(f => wanted.Any(w => w.StartsWith("*") || string.Equals(w, f.Key, Ci))).ToDictionary(f => f.Key, f => f.Value);
            var result = D("id", issue.Id.ToString(Inv), "key", issue.Key, "self", Base + "/rest/api/2/issue/" + issue.Id, "fields", fields);
            if (changelog) result["changelog"] = D("startAt", 0, "maxResults", issue.Histories.Count, "total", issue.Histories.Count, "histories", issue.Histories);
            return result;
        }

        /// <summary>Request values of editable fields turned into the form JIRA answers with.</summary>
        static Dictionary<string, object> Values(IEnumerable<KeyValuePair<string, object>> fields)
        {
            var values = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
            foreach (var field in fields)
            {
                var meta = Metas.FirstOrDefault(x => string.Equals((string)x["id"], field.Key, Ci));
                if (meta == null) throw new Fail(400, string.Format("Field '{0}' cannot be set. It is not on the appropriate screen, or unknown.", field.Key), field.Key);
                values[(string)meta["id"]] = Type(meta) == "array" ? (field.Value == null ? new List<object>() : List<object>(field.Value).Select(v => Value(meta, v, (string)((Dictionary<string, object>)meta["schema"])["items"])).Where(v => v != null).ToList()) : Value(meta, field.Value, Type(meta));
            }
            return values;
        }

        static object Value(Dictionary<string, object> meta, object value, string type)
        {
            var given = value as Dictionary<string, object>;
            var text = given != null ? Convert.ToString(Get(given, "id") ?? Get(given, "name") ?? Get(given, "value"), Inv) : Convert.ToString(value, Inv);
            if (string.IsNullOrEmpty(text)) return null;
            var invalid = new Fail(400, string.Format("Specify a valid value for {0}: '{1}'.", meta["name"], text), (string)meta["id"]);
            if (meta.ContainsKey("allowedValues"))
                return List(meta["allowedValues"]).FirstOrDefault(a => new[] { "id", "name", "value" }.Any(k => a.ContainsKey(k) && string.Equals(Convert.ToString(a[k], Inv), text, Ci))) ?? Throw<Dictionary<string, object>>(invalid);
            switch (type)
            {
                case "user": return UserJson(Users.FirstOrDefault(u => string.Equals((string)u["name"], text, Ci)) ?? Throw<Dictionary<string, object>>(new Fail(400, string.Format("User '{0}' does not exist.", text), (string)meta["id"])));
                case "number": double number; return double.TryParse(text, NumberStyles.Float, Inv, out number) ? (object)number : Throw<object>(invalid);
                case "date": DateTime date; return TryLocalTime(text, out date) ? date.ToString("yyyy-MM-dd", Inv) : Throw<string>(invalid);
                case "datetime": DateTime time; return TryLocalTime(text, out time) ? Fmt(new DateTimeOffset(time, Offset)) : Throw<string>(invalid);
                default: return text;
            }
        }

        /// <summary>How a value shows in the change log: names for lookups and users, else the text.</summary>
        static string Shown(object value)
        {
            var item = value as Dictionary<string, object>;
            if (item != null) return Convert.ToString(Get(item, "displayName") ?? Get(item, "name") ?? Get(item, "value") ?? Get(item, "id"), Inv);
            var list = value as IList;
            if (list != null) return list.Count == 0 ? null : string.Join(", ", list.Cast<object>().Select(Shown));
            return Convert.ToString(value, Inv);
        }

        // ---- search: project = 'K' AND type = 'T' AND (ID IN (..) | <date field> > 'yyyy-MM-dd HH:mm') [ORDER BY f [ASC|DESC]] ----

        static Dictionary<string, object> Search(string jql, int startAt, int maxResults, string fieldList)
        {
            // Only AND is understood, and only the project, issue type, id and key fields plus
            // date fields are allowed; OR, NOT, functions and other fields give 400 here, while
            // JIRA accepts them.
            var tokens = Regex.Matches(jql ?? "", @"'((?:\\.|[^'\\])*)'|""((?:\\.|[^""\\])*)""|!=|>=|<=|[=><(),]|[^\s=!<>(),'""]+").Cast<Match>()
                .Select(t => t.Groups[1].Success || t.Groups[2].Success ? "'" + Regex.Replace(t.Groups[1].Success ? t.Groups[1].Value : t.Groups[2].Value, @"\\(.)", "$1") : t.Value).ToList();
            var at = 0;
            Func<string> next = () => at < tokens.Count ? tokens[at++] : Throw<string>(new Fail(400, "Error in the JQL Query: the query ends too early."));
            Func<string, string> bare = t => t.StartsWith("'") ? t.Substring(1) : t;
            var tests = new List<Func<Issue, bool>>();
            string order = "id", direction = "asc";
            while (at < tokens.Count)
            {
                var field = next().ToLowerInvariant();
                var op = next().ToUpperInvariant();
                if (op == "IN")
                {
                    if (next() != "(") throw new Fail(400, "Error in the JQL Query: '(' expected after IN.");
                    var list = new List<string>();
                    for (var t = next(); t != ")"; t = next()) if (t != ",") list.Add(bare(t));
                    list.ForEach(v => Compare(null, field, "=", v));
                    tests.Add(i => list.Any(v => Compare(i, field, "=", v)));
                }
                else
                {
                    var value = bare(next());
                    Compare(null, field, op, value);
                    tests.Add(i => Compare(i, field, op, value));
                }
                if (at == tokens.Count) break;
                var joiner = next().ToUpperInvariant();
                if (joiner == "AND") continue;
                if (joiner != "ORDER" || next().ToUpperInvariant() != "BY") throw new Fail(400, "Error in the JQL Query: AND or ORDER BY expected, found '" + joiner + "'.");
                order = next().ToLowerInvariant();
                direction = at < tokens.Count ? next().ToLowerInvariant() : "asc";
            }
            // Only updated and created are sorted on; any other ORDER BY field falls back to the
            // issue id, while JIRA sorts on the field that was named.
            var found = Issues.Where(i => tests.All(t => t(i))).OrderBy(i => order == "updated" ? i.Updated.UtcTicks : order == "created" ? i.Created.UtcTicks : i.Id).ToList();
            if (direction == "desc") found.Reverse();
            return D("startAt", startAt, "maxResults", maxResults, "total", found.Count, "issues", found.Skip(startAt).Take(maxResults).Select(i => Render(i, fieldList ?? "*navigable", false)).ToList());
        }

        /// <summary>One JQL clause on one issue; with no issue it only checks that the clause is understood.</summary>
        static bool Compare(Issue issue, string field, string op, string value)
        {
            if (field == "project" || field == "type" || field == "issuetype" || field == "id" || field == "issue" || field == "key" || field == "issuekey")
            {
                if (op != "=" && op != "!=") throw new Fail(400, string.Format("Error in the JQL Query: operator '{0}' is not supported for field '{1}'.", op, field));
                if (issue == null) return true;
                var names = field == "project" ? new[] { Project["key"], Project["name"], Project["id"] } : field.EndsWith("type") ? new[] { IssueType["name"], IssueType["id"] } : new object[] { issue.Id, issue.Key };
                return names.Any(n => string.Equals(Convert.ToString(n, Inv), value, Ci)) == (op == "=");
            }
            var meta = Metas.FirstOrDefault(x => string.Equals((string)x["id"], field, Ci) && (Type(x) == "date" || Type(x) == "datetime"));
            if (field != "updated" && field != "created" && meta == null) throw new Fail(400, string.Format("Error in the JQL Query: field '{0}' does not exist or is not a date.", field));
            DateTime limit;
            if (!DateTime.TryParseExact(value, new[] { "yyyy-MM-dd HH:mm", "yyyy/MM/dd HH:mm", "yyyy-MM-dd", "yyyy/MM/dd" }, Inv, DateTimeStyles.None, out limit))
                throw new Fail(400, string.Format("Error in the JQL Query: date value '{0}' for field '{1}' is invalid.", value, field));
            if (issue == null) return true;
            // The date in the query is server-local time, so the issue's date is compared in it too.
            DateTime local;
            if (!TryLocalTime(field == "updated" ? Fmt(issue.Updated) : field == "created" ? Fmt(issue.Created) : issue.Fields[(string)meta["id"]] as string, out local)) return false;
            switch (op)
            {
                case ">": return local > limit;
                case ">=": return local >= limit;
                case "<": return local < limit;
                case "<=": return local <= limit;
                case "=": return local == limit;
                case "!=": return local != limit;
            }
            throw new Fail(400, string.Format("Error in the JQL Query: operator '{0}' is not supported.", op));
        }

        // ---- comments and attachments ----

        static Dictionary<string, object> AddComment(Issue issue, Dictionary<string, object> body, Dictionary<string, object> user)
        {
            var text = Get(body, "body") as string;
            if (string.IsNullOrWhiteSpace(text)) throw new Fail(400, "Comment body can not be empty!", "comment");
            var id = (nextChildId++).ToString(Inv);
            // A visibility restriction in the body is neither stored nor returned, while JIRA
            // keeps it on the comment.
            var comment = D("self", Base + "/rest/api/2/issue/" + issue.Id + "/comment/" + id, "id", id, "author", UserJson(user), "body", text, "updateAuthor", UserJson(user), "created", Fmt(Now()), "updated", Fmt(Now()));
            issue.Comments.Add(comment);
            issue.Updated = Now();
            return comment;
        }

        static Dictionary<string, object> EditComment(Issue issue, Dictionary<string, object> comment, Dictionary<string, object> body, Dictionary<string, object> user)
        {
            var text = Get(body, "body") as string;
            if (string.IsNullOrWhiteSpace(text)) throw new Fail(400, "Comment body can not be empty!", "comment");
            comment["body"] = text;
            comment["updateAuthor"] = UserJson(user);
            comment["updated"] = Fmt(Now());
            issue.Updated = Now();
            return comment;
        }

        static Dictionary<string, object> FindComment(Issue issue, string id)
        {
            return issue.Comments.FirstOrDefault(c => (string)c["id"] == id) ?? Throw<Dictionary<string, object>>(new Fail(404, "Can not find a comment for the id: " + id + "."));
        }

        /// <summary>Takes the multipart parts named "file"; JIRA asks for X-Atlassian-Token: nocheck.</summary>
        static List<Dictionary<string, object>> Attach(Issue issue, HttpListenerRequest request, Dictionary<string, object> user)
        {
            if (request.Headers["X-Atlassian-Token"] != "nocheck") throw new Fail(403, "XSRF check failed");
            var boundary = Regex.Match(request.ContentType ?? "", "boundary=\"?([^\";]+)").Groups[1].Value;
            if (boundary == "") throw new Fail(400, "A multipart/form-data body is expected.");
            var data = new MemoryStream();
            request.InputStream.CopyTo(data);
            var raw = Encoding.GetEncoding("ISO-8859-1").GetString(data.ToArray());
            var added = new List<Dictionary<string, object>>();
            foreach (var part in raw.Split(new[] { "--" + boundary }, StringSplitOptions.None))
            {
                var split = part.IndexOf("\r\n\r\n", StringComparison.Ordinal);
                if (split < 0) continue;
                var headers = part.Substring(0, split);
                var name = Regex.Match(headers, "name=\"([^\"]*)\"");
                var fileNameMatch = Regex.Match(headers, "filename=\"([^\"]*)\"");
                if (name.Groups[1].Value != "file" || !fileNameMatch.Success) continue;
                var bytes = Encoding.GetEncoding("ISO-8859-1").GetBytes(part.Substring(split + 4, part.Length - split - 4 - (part.EndsWith("\r\n") ? 2 : 0)));
                var type = Regex.Match(headers, @"Content-Type:\s*(\S+)", RegexOptions.IgnoreCase);
                var id = (nextChildId++).ToString(Inv);
                var filename = Encoding.UTF8.GetString(Encoding.GetEncoding("ISO-8859-1").GetBytes(fileNameMatch.Groups[1].Value));
                Files[id] = bytes;
                // Every attachment gets a thumbnail link, although no route serves it; JIRA gives
                // a thumbnail only for images.
                added.Add(D("self", Base + "/rest/api/2/attachment/" + id, "id", id, "filename", filename, "author", UserJson(user), "created", Fmt(Now()), "size", bytes.Length,
                    "mimeType", type.Success ? type.Groups[1].Value : "application/octet-stream",
                    "content", Base + "/secure/attachment/" + id + "/" + Uri.EscapeDataString(filename), "thumbnail", Base + "/secure/thumbnail/" + id + "/" + Uri.EscapeDataString(filename)));
            }
            if (added.Count == 0) throw new Fail(400, "No file part named 'file' was sent.");
            issue.Attachments.AddRange(added);
            Change(issue, user, added.Select(a => Item("Attachment", null, a["filename"])).ToList());
            return added;
        }

        static Issue FindAttachment(string id)
        {
            return Issues.FirstOrDefault(i => i.Attachments.Any(a => (string)a["id"] == id)) ?? Throw<Issue>(new Fail(404, "The attachment with id '" + id + "' does not exist."));
        }

        // ---- metadata ----

        static List<Dictionary<string, object>> Fields()
        {
            var fixedFields = new[] { "issuekey|Key|", "project|Project|project", "issuetype|Issue Type|issuetype", "status|Status|status", "resolution|Resolution|resolution",
                "created|Created|datetime", "updated|Updated|datetime", "creator|Creator|user", "comment|Comment|comments-page", "attachment|Attachment|array" }
                .Select(f => f.Split('|')).Where(f => Metas.All(x => (string)x["id"] != f[0]))
                .Select(f => D("id", f[0], "name", f[1], "schema", f[2] == "" ? null : D("type", f[2], "system", f[0])));
            return Metas.Select(x => D("id", x["id"], "name", x["name"], "schema", x["schema"])).Concat(fixedFields).Select(f =>
            {
                var custom = ((string)f["id"]).StartsWith("customfield_");
                f["custom"] = custom;
                f["orderable"] = f["navigable"] = f["searchable"] = true;
                f["clauseNames"] = custom ? new[] { "cf[" + ((string)f["id"]).Substring(12) + "]", (string)f["name"] } : f["id"] as string == "issuekey" ? new[] { "id", "issue", "issuekey", "key" } : new[] { (string)f["id"] };
                return f;
            }).ToList();
        }

        static Dictionary<string, object> CreateMeta(string projectKeys, string issueTypeNames, bool withFields)
        {
            var projects = new List<object>();
            if (projectKeys == null || projectKeys.Split(',').Any(k => string.Equals(k.Trim(), (string)Project["key"], Ci)))
            {
                var types = new List<object>();
                if (issueTypeNames == null || issueTypeNames.Split(',').Any(n => string.Equals(n.Trim(), (string)IssueType["name"], Ci)))
                {
                    var type = Self(IssueType, "issuetype");
                    // Every field gets hasDefaultValue false and the set operation only, while
                    // JIRA reports each field's real default and its own operations, such as add
                    // and remove for array fields.
                    if (withFields) type["fields"] = Metas.ToDictionary(x => (string)x["id"], x => (object)D("required", Get(x, "required") ?? false, "schema", x["schema"], "name", x["name"], "hasDefaultValue", false, "operations", new[] { "set" }, "allowedValues", Get(x, "allowedValues")));
                    types.Add(type);
                }
                var project = Self(Project, "project");
                project["issuetypes"] = types;
                projects.Add(project);
            }
            return D("expand", "projects", "projects", projects);
        }

        // ---- helpers ----

        static Dictionary<string, object> UserJson(Dictionary<string, object> user)
        {
            // Every user is shown as active, in the UTC time zone and the en_US locale, while JIRA
            // gives each user's own status and settings.
            return D("self", Base + "/rest/api/2/user?username=" + user["name"], "key", user["name"], "name", user["name"], "emailAddress", Get(user, "emailAddress"), "displayName", user["displayName"], "active", true, "timeZone", "UTC", "locale", "en_US");
        }

        static Dictionary<string, object> Self(Dictionary<string, object> item, string resource)
        {
            var copy = new Dictionary<string, object>(item) { ["self"] = Base + "/rest/api/2/" + resource + "/" + item["id"] };
            copy["id"] = Convert.ToString(item["id"], Inv);
            return copy;
        }

        static string StatusName(string id) { return (string)List(Config["statuses"]).First(s => (string)s["id"] == id)["name"]; }
        static string FieldName(string id) { return id.StartsWith("customfield_") ? (string)Metas.First(x => (string)x["id"] == id)["name"] : id; }
        static string Type(Dictionary<string, object> meta) { return (string)((Dictionary<string, object>)meta["schema"])["type"]; }
        static DateTimeOffset Now() { return ToLocal(DateTimeOffset.UtcNow); }
        static DateTimeOffset ToLocal(DateTimeOffset value) { return value.ToOffset(Offset); }

        /// <summary>A date (yyyy-MM-dd, taken as it is) or a time with an offset, as server-local time.</summary>
        static bool TryLocalTime(string text, out DateTime local)
        {
            DateTimeOffset time;
            if (DateTime.TryParseExact(text, "yyyy-MM-dd", Inv, DateTimeStyles.None, out local)) return true;
            if (!DateTimeOffset.TryParse(Regex.Replace(text ?? "", @"(T[^+-]*[+-]\d\d)(\d\d)$", "$1:$2"), Inv, DateTimeStyles.AssumeUniversal, out time)) return false;
            local = ToLocal(time).DateTime;
            return true;
        }
        static string Fmt(DateTimeOffset d) { return d.ToString("yyyy-MM-dd'T'HH:mm:ss.fff", Inv) + (d.Offset < TimeSpan.Zero ? "-" : "+") + d.Offset.ToString("hhmm", Inv); }
        static Issue Find(string idOrKey) { return Issues.FirstOrDefault(i => i.Id.ToString(Inv) == idOrKey || string.Equals(i.Key, idOrKey, Ci)) ?? Throw<Issue>(new Fail(404, "Issue Does Not Exist")); }
        static object Get(Dictionary<string, object> d, string key) { return d != null && d.ContainsKey(key) ? d[key] : null; }
        static int Int(object value, int fallback) { int n; return int.TryParse(Convert.ToString(value, Inv), NumberStyles.Integer, Inv, out n) ? n : fallback; }
        static List<T> List<T>(object value) { return ((IEnumerable)value).Cast<T>().ToList(); }
        static List<Dictionary<string, object>> List(object value) { return List<Dictionary<string, object>>(value); }
        static object Throw(int status, string message) { throw new Fail(status, message); }
        static T Throw<T>(Fail fail) { throw fail; }

        static Dictionary<string, object> ReadJson(HttpListenerRequest request)
        {
            using (var reader = new StreamReader(request.InputStream, Encoding.UTF8))
                return Json.DeserializeObject(reader.ReadToEnd()) as Dictionary<string, object> ?? Throw<Dictionary<string, object>>(new Fail(400, "A JSON object is expected."));
        }

        static Dictionary<string, object> D(params object[] pairs)
        {
            var d = new Dictionary<string, object>();
            for (var i = 0; i < pairs.Length; i += 2) d[(string)pairs[i]] = pairs[i + 1];
            return d;
        }
    }
}
