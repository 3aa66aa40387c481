// Stand-in for the ZALNETIA test-management server's SOAP 1.1 web service, for runs and tests on
// this machine: `mono ZalnetiaServer.exe <port> [config.xml]` listens on http://127.0.0.1:<port>/.
// It answers only the operations NewSpSyncManager (brateRo.ZALNETIA) calls, reading requests and writing replies
// with brateRo.ZALNETIA's own psWS types through XmlSerializer, as the WCF client (XmlSerializerFormat) does.
// Items, notes, attachments, audits and preferences live in memory; users, entity metadata, bug
// statuses, locks and the accepted AppCode/PassCode come from the config file (ZalnetiaServer.xml).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Net;
using System.Reflection;
using System.ServiceModel;
using System.Text;
using System.Text.RegularExpressions;
using System.Xml;
using System.Xml.Linq;
using System.Xml.Serialization;
using brateRo.ZALNETIA.psWS;

namespace ZalnetiaServer
{
    public class SoapFault : Exception
    {
        public SoapFault(string message) : base(message) { }
    }

    public static class Program
    {
        const string SoapNs = "http://schemas.xmlsoap.org/soap/envelope/";
        static readonly string Ns = typeof(ServiceSoap).GetCustomAttribute<ServiceContractAttribute>().Namespace;

        public static void Main(string[] args)
        {
            var port = int.Parse(args[0]);
            var config = XDocument.Load(args.Length > 1 ? args[1] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ZalnetiaServer.xml"));
            var service = new Service(config.Root);
            var listener = new HttpListener();
            listener.Prefixes.Add("http://127.0.0.1:" + port + "/");
            listener.Start();
            Console.WriteLine("ZALNETIA stand-in listening on http://127.0.0.1:" + port + "/");
            while (true)
            {
                var context = listener.GetContext();
                string reply;
                try
                {
                    reply = Handle(service, XDocument.Load(context.Request.InputStream));
                    context.Response.StatusCode = 200;
                }
                catch (Exception ex)
                {
                    var error = ex is TargetInvocationException && ex.InnerException != null ? ex.InnerException : ex;
                    var message = error.Message;
                    if (!(error is SoapFault)) Console.Error.WriteLine(error);
                    reply = new XElement(XName.Get("Fault", SoapNs),
                        new XElement("faultcode", new XAttribute(XNamespace.Xmlns + "s", SoapNs), "s:Server"),
                        new XElement("faultstring", message),
                        new XElement("detail", new XElement("err", new XAttribute("Text", message)))).ToString();
                    context.Response.StatusCode = 500;
                }
                var bytes = Encoding.UTF8.GetBytes("<s:Envelope xmlns:s=\"" + SoapNs + "\"><s:Body>" + reply + "</s:Body></s:Envelope>");
                context.Response.ContentType = "text/xml; charset=utf-8";
                context.Response.ContentLength64 = bytes.Length;
                context.Response.OutputStream.Write(bytes, 0, bytes.Length);
                context.Response.Close();
            }
        }

        /// <summary>
        /// Routes on the local name of the body's first element (the client rewrites the message, so
        /// SOAPAction is not relied on), reads the parameters as the contract method declares them
        /// and writes &lt;OpResponse&gt;&lt;OpResult&gt; the same way.
        /// </summary>
        static string Handle(Service service, XDocument request)
        {
            var body = request.Root.Element(XName.Get("Body", SoapNs));
            var call = body.Elements().First();
            var op = call.Name.LocalName;
            var contract = typeof(ServiceSoap).GetMethod(op);
            var handler = typeof(Service).GetMethod(op);
            if (contract == null || handler == null)
                throw new SoapFault("Unknown operation " + op);

            var parameters = contract.GetParameters();
            var wrapped = parameters.Length == 1 && parameters[0].ParameterType.GetCustomAttribute<MessageContractAttribute>() != null;
            var inMembers = wrapped ? BodyMembers(parameters[0].ParameterType)
                : parameters.Select(p => Member(p.Name, p.ParameterType, new XmlAttributes(p))).ToArray();
            var args = (object[])Serializer(op, inMembers).Deserialize(XmlReader.Create(new StringReader(call.ToString())));
            service.CheckCredentials((AuthenticationData)args[0]);
            var result = handler.Invoke(service, args);

            var outMembers = wrapped ? BodyMembers(contract.ReturnType)
                : contract.ReturnType == typeof(void) ? new XmlReflectionMember[0]
                : new[] { Member(op + "Result", contract.ReturnType, new XmlAttributes(contract.ReturnTypeCustomAttributes)) };
            var text = new StringBuilder();
            using (var writer = XmlWriter.Create(text, new XmlWriterSettings { OmitXmlDeclaration = true }))
                Serializer(op + "Response", outMembers).Serialize(writer, outMembers.Length == 0 ? new object[0] : new[] { result });
            return text.ToString();
        }

        static XmlReflectionMember[] BodyMembers(Type messageContract) =>
            messageContract.GetFields().Where(f => f.GetCustomAttribute<MessageBodyMemberAttribute>() != null)
                .OrderBy(f => f.GetCustomAttribute<MessageBodyMemberAttribute>().Order)
                .Select(f => Member(f.Name, f.FieldType, new XmlAttributes(f))).ToArray();

        static XmlReflectionMember Member(string name, Type type, XmlAttributes attributes) =>
            new XmlReflectionMember { MemberName = name, MemberType = type, XmlAttributes = attributes };

        static XmlSerializer Serializer(string element, XmlReflectionMember[] members)
        {
            var mapping = new XmlReflectionImporter(Ns).ImportMembersMapping(element, Ns, members, true);
            return XmlSerializer.FromMappings(new XmlMapping[] { mapping })[0];
        }
    }

    /// <summary>The operations, named and shaped as in psWS.ServiceSoap.</summary>
    public class Service
    {
        static readonly Dictionary<string, Tuple<Type, string>> Entities = new Dictionary<string, Tuple<Type, string>>
        {
            { "Bugs", Tuple.Create(typeof(Bug), "BugId") },
            { "FunctionalSpecs", Tuple.Create(typeof(FunctionalSpec), "FunctSpecId") },
            { "TestCases", Tuple.Create(typeof(TestCase), "TestCaseId") },
        };

        readonly XElement m_config;
        readonly Dictionary<string, SortedDictionary<int, object>> m_items = Entities.Keys.ToDictionary(k => k, k => new SortedDictionary<int, object>());
        readonly List<Notes> m_notes = new List<Notes>();
        readonly List<Attachment> m_attachments = new List<Attachment>();
        readonly Dictionary<int, byte[]> m_files = new Dictionary<int, byte[]>();
        readonly List<Audit> m_audits = new List<Audit>();
        readonly Dictionary<string, string> m_preferences = new Dictionary<string, string>();
        int m_lastId;

        public Service(XElement config)
        {
            m_config = config;
        }

        public void CheckCredentials(AuthenticationData auth)
        {
            if (auth == null || auth.AppCode != (string)m_config.Attribute("appCode") || auth.PassCode != (string)m_config.Attribute("passCode"))
                throw new SoapFault("Invalid AppCode or PassCode.");
        }

        static DateTime Now()
        {
            var now = DateTime.Now;
            return new DateTime(now.Ticks - now.Ticks % TimeSpan.TicksPerMillisecond, DateTimeKind.Unspecified);
        }

        static string EntityCode(string name)
        {
            switch (name)
            {
                case "Defects": return "Bugs";
                case "Requirements": return "FunctionalSpecs";
                case "Test Cases": return "TestCases";
                default:
                    if (!Entities.ContainsKey(name)) throw new SoapFault("Unknown entity " + name);
                    return name;
            }
        }

        XElement EntityConfig(string entity) =>
            m_config.Elements("Entity").FirstOrDefault(e => (string)e.Attribute("name") == entity) ?? new XElement("Entity");

        static int IdOf(string entity, object item) => (int)Entities[entity].Item1.GetProperty(Entities[entity].Item2).GetValue(item);

        object Find(string entity, int id)
        {
            object item;
            if (!m_items[entity].TryGetValue(id, out item)) throw new SoapFault(string.Format("{0} item {1} does not exist.", entity, id));
            return item;
        }

        // ---- project and metadata ----
        public bool Preferences_IsExtensionRestricted(AuthenticationData a, string ExtensionName) =>
            ((string)m_config.Attribute("restrictedExtensions") ?? "").Split(',').Contains(ExtensionName);

        public ServerProperty ServerProperties_GetServerProperties(AuthenticationData a)
        {
            var now = Now();
            return new ServerProperty { ServerLocalTime = now, ServerUTCTime = DateTime.SpecifyKind(DateTime.UtcNow, DateTimeKind.Unspecified), ServerOffsetInSecs = -(int)TimeZoneInfo.Local.GetUtcOffset(DateTime.Now).TotalSeconds };
        }

        public Grid[] EntityMetadata_GetAll(AuthenticationData a, string formName) =>
            EntityConfig(EntityCode(formName)).Elements("Field").Select(f => new Grid
            {
                ColName = (string)f.Attribute("name"),
                ColCaption = (string)f.Attribute("caption") ?? (string)f.Attribute("name"),
                DataType = (string)f.Attribute("type") ?? "String",
                IsColLocked = (string)f.Attribute("locked") ?? "N",
                IsRequired = (string)f.Attribute("required") ?? "N",
                DefaultValue = (string)f.Attribute("default"),
                ListOfValues = f.Elements("Value").Select(v => new KeyValueItem { Key = (string)v.Attribute("key"), Value = v.Value }).ToArray(),
            }).ToArray();

        public string Preferences_GetProjPreferenceByCode(AuthenticationData a, string Code)
        {
            string value;
            return m_preferences.TryGetValue(a.ProjId + "|" + Code, out value) ? value : "";
        }

        public int Preferences_ProjPreferenceAdd(AuthenticationData a, Preference Preference)
        {
            m_preferences[a.ProjId + "|" + Preference.Code] = Preference.Value;
            return ++m_lastId;
        }

        public User[] User_GetByProject(AuthenticationData authData) =>
            m_config.Elements("User").Select(u => new User
            {
                UserId = (int)u.Attribute("id"), FirstName = (string)u.Attribute("firstName"),
                LastName = (string)u.Attribute("lastName"), Email = (string)u.Attribute("email"),
            }).ToArray();

        public bool Locks_CheckLock(AuthenticationData a, string EntityCode, int FKId) =>
            m_config.Elements("Lock").Any(l => Service.EntityCode((string)l.Attribute("entity")) == Service.EntityCode(EntityCode) && (int)l.Attribute("id") == FKId);

        public string[] Bugs_GetStatuses(AuthenticationData a) =>
            ((string)EntityConfig("Bugs").Attribute("statuses") ?? "").Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries);

        // ---- items ----
        T[] LoadByCriteria<T>(string entity, string condition, string sorting, int pageSize, int pageNumber)
        {
            var where = string.IsNullOrWhiteSpace(condition) ? null : XElement.Parse(condition);
            IEnumerable<object> rows = m_items[entity].Values.Where(i => where == null || Conditions.Evaluate(where, i)).ToList();
            if (!string.IsNullOrWhiteSpace(sorting))
            {
                var parts = sorting.Trim().Split(' ');
                var ordered = rows.OrderBy(i => Conditions.FieldValue(i, parts[0]), Comparer<object>.Create(Conditions.Compare));
                rows = parts.Length > 1 && parts[1].Equals("DESC", StringComparison.OrdinalIgnoreCase) ? ordered.Reverse() : ordered;
            }
            if (pageSize > 0) rows = rows.Skip((pageNumber - 1) * pageSize).Take(pageSize);
            return rows.Cast<T>().ToArray();
        }

        int Add(string entity, object item)
        {
            var id = ++m_lastId;
            var now = Now();
            var type = Entities[entity].Item1;
            type.GetProperty(Entities[entity].Item2).SetValue(item, id);
            type.GetProperty("DateCreated").SetValue(item, now);
            type.GetProperty("DateUpdated").SetValue(item, now);
            m_items[entity][id] = item;
            return id;
        }

        /// <summary>Stores the sent item in place of the old one and writes an Audit row per changed field.</summary>
        void Update(AuthenticationData a, string entity, object item)
        {
            var id = IdOf(entity, item);
            var old = Find(entity, id);
            var type = Entities[entity].Item1;
            var captions = EntityConfig(entity).Elements("Field").ToDictionary(f => (string)f.Attribute("name"), f => (string)f.Attribute("caption"));
            var now = Now();
            foreach (var p in type.GetProperties().Where(p => !p.PropertyType.IsArray && p.Name != "DateCreated" && p.Name != "DateUpdated"))
            {
                string oldValue = Text(p.GetValue(old)), newValue = Text(p.GetValue(item));
                if (oldValue == newValue) continue;
                string caption;
                m_audits.Add(new Audit
                {
                    FKId = id, EntityCode = entity, ProjId = a.ProjId, UpdateUserId = a.UserId, DateCreated = now,
                    Title = "Updated " + (captions.TryGetValue(p.Name, out caption) && caption != null ? caption : p.Name),
                    OldValue = oldValue, NewValue = newValue,
                });
            }
            type.GetProperty("DateCreated").SetValue(item, type.GetProperty("DateCreated").GetValue(old));
            type.GetProperty("DateUpdated").SetValue(item, now);
            m_items[entity][id] = item;
        }

        static string Text(object value) =>
            value == null ? null : value is DateTime ? ((DateTime)value).ToString("yyyy/MM/dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
            : Convert.ToString(value, CultureInfo.InvariantCulture);

        void Delete(string entity, int id)
        {
            Find(entity, id);
            m_items[entity].Remove(id);
            m_notes.RemoveAll(n => n.EntityCode == entity && n.FKId == id);
            m_attachments.RemoveAll(t => t.EntityCode == entity && t.FKId == id);
        }

        public Bug[] Bugs_LoadByCriteria(AuthenticationData a, string Condition, string Sorting, int PageSize, int PageNumber) => LoadByCriteria<Bug>("Bugs", Condition, Sorting, PageSize, PageNumber);
        public Bug Bugs_Load(AuthenticationData a, int BugId) => (Bug)Find("Bugs", BugId);
        public int Bugs_Add(AuthenticationData a, Bug Bug, string SendEmailAlert, string NewNotes) => Add("Bugs", Bug);
        public void Bugs_Update(AuthenticationData a, Bug Bug, string SendEmailAlert) => Update(a, "Bugs", Bug);
        public void Bugs_Delete(AuthenticationData a, int BugId) => Delete("Bugs", BugId);

        public FunctionalSpec[] FunctionalSpecs_LoadByCriteria(AuthenticationData a, string Condition, string Sorting, int PageSize, int PageNumber) => LoadByCriteria<FunctionalSpec>("FunctionalSpecs", Condition, Sorting, PageSize, PageNumber);
        public FunctionalSpec FunctionalSpecs_Load(AuthenticationData a, int FunctionalSpecId) => (FunctionalSpec)Find("FunctionalSpecs", FunctionalSpecId);
        public int FunctionalSpecs_Add(AuthenticationData a, FunctionalSpec FunctionalSpec, string SendEmailAlert, string NewNotes) => Add("FunctionalSpecs", FunctionalSpec);
        public void FunctionalSpecs_Update(AuthenticationData a, FunctionalSpec FunctionalSpec, string SendEmailAlert) => Update(a, "FunctionalSpecs", FunctionalSpec);
        public void FunctionalSpecs_Delete(AuthenticationData a, int FunctionalSpecId) => Delete("FunctionalSpecs", FunctionalSpecId);

        public TestCase[] TestCases_LoadByCriteria(AuthenticationData a, string Condition, string Sorting, int PageSize, int PageNumber) => LoadByCriteria<TestCase>("TestCases", Condition, Sorting, PageSize, PageNumber);
        public TestCase TestCases_Load(AuthenticationData a, int TestCaseId) => (TestCase)Find("TestCases", TestCaseId);
        public int TestCases_Add(AuthenticationData a, TestCase TestCase, string SendEmailAlert, string CreateDefectUponFailedTestCase, string NewNotes) => Add("TestCases", TestCase);
        public void TestCases_Update(AuthenticationData a, TestCase TestCase, string SendEmailAlert, string CreateDefectUponFailedTestCase) => Update(a, "TestCases", TestCase);
        public void TestCases_Delete(AuthenticationData a, int TestCaseId) => Delete("TestCases", TestCaseId);

        /// <summary>Where is the plain text the client sends, "FKId = 123".</summary>
        public Audit[] Audits_LoadElevated(AuthenticationData a, string EntityCode, string Where, string OrderBy)
        {
            var entity = Service.EntityCode(EntityCode);
            var match = Regex.Match(Where ?? "", @"^\s*FKId\s*=\s*(\d+)\s*$");
            if (!match.Success) throw new SoapFault("Unsupported audit filter: " + Where);
            var id = int.Parse(match.Groups[1].Value);
            return m_audits.Where(x => x.EntityCode == entity && x.FKId == id).ToArray();
        }

        // ---- notes ----
        Notes FindNote(int id) => m_notes.FirstOrDefault(n => n.NotesId == id) ?? throw new SoapFault("Note " + id + " does not exist.");

        public Notes[] Notes_GetList(AuthenticationData a, string EntityCode, int FKId) =>
            m_notes.Where(n => n.EntityCode == Service.EntityCode(EntityCode) && n.FKId == FKId).ToArray();

        public Notes Notes_Get(AuthenticationData a, string EntityCode, int NoteId) => FindNote(NoteId);

        public int Notes_Add(AuthenticationData a, Notes Notes)
        {
            Notes.EntityCode = EntityCode(Notes.EntityCode);
            Find(Notes.EntityCode, Notes.FKId);
            Notes.NotesId = ++m_lastId;
            Notes.DateCreated = Notes.DateUpdated = Now();
            m_notes.Add(Notes);
            return Notes.NotesId;
        }

        public Notes Notes_Update(AuthenticationData a, Notes Note)
        {
            var old = FindNote(Note.NotesId);
            Note.EntityCode = old.EntityCode;
            Note.FKId = old.FKId;
            Note.DateCreated = old.DateCreated;
            Note.DateUpdated = Now();
            m_notes[m_notes.IndexOf(old)] = Note;
            return Note;
        }

        public void Notes_Delete(AuthenticationData a, string EntityCode, int NoteId) => m_notes.Remove(FindNote(NoteId));

        // ---- attachments ----
        Attachment FindAttachment(int id) => m_attachments.FirstOrDefault(t => t.AttachmentId == id) ?? throw new SoapFault("Attachment " + id + " does not exist.");

        public int Attachments_Add(AuthenticationData AuthenticationData, Attachment Attachment, byte[] File, bool SaveOriginal)
        {
            Attachment.EntityCode = EntityCode(Attachment.EntityCode);
            Find(Attachment.EntityCode, Attachment.FKId);
            Attachment.AttachmentId = ++m_lastId;
            Attachment.DateCreated = Attachment.DateUpdated = Now();
            m_attachments.Add(Attachment);
            m_files[Attachment.AttachmentId] = File ?? new byte[0];
            return Attachment.AttachmentId;
        }

        public Attachment[] Attachments_GetAttachmentsList(AuthenticationData a, string EntityCode, int FKId) =>
            m_attachments.Where(t => t.EntityCode == Service.EntityCode(EntityCode) && t.FKId == FKId).ToArray();

        public byte[] Attachments_GetAttachment(AuthenticationData AuthenticationData, int AttachmentId) => m_files[FindAttachment(AttachmentId).AttachmentId];

        public void Attachments_Delete(AuthenticationData a, int AttachmentId)
        {
            m_attachments.Remove(FindAttachment(AttachmentId));
            m_files.Remove(AttachmentId);
        }
    }

    /// <summary>
    /// Evaluates the condition XML the client sends (brateRo.ZALNETIA Common.vb's Condition serialised, or the
    /// XMLCondition* templates) against one item.
    /// </summary>
    public static class Conditions
    {
        public static bool Evaluate(XElement condition, object item)
        {
            var children = condition.Elements().Where(e => e.Name.LocalName == "Conditions");
            var items = condition.Elements().Where(e => e.Name.LocalName == "Items").Select(i => Operand(i, item)).ToList();
            var op = (string)condition.Attribute("Operation");
            switch (op)
            {
                case "opAND": return children.All(c => Evaluate(c, item));
                case "opOR": return children.Any(c => Evaluate(c, item));
                case "opNOT": return !Evaluate(children.First(), item);
                case "opNULL": return IsNull(items[0][0]);
                case "opNOTNULL": return !IsNull(items[0][0]);
                case "opIN": return items[1].Any(v => Compare(items[0][0], v) == 0);
                case "opNOTIN": return !items[1].Any(v => Compare(items[0][0], v) == 0);
                case "opLIKE": return Like(items[0][0], items[1][0]);
                case "opNOTLIKE": return !Like(items[0][0], items[1][0]);
            }
            var cmp = Compare(items[0][0], items[1][0]);
            switch (op)
            {
                case "opLT": return cmp < 0;
                case "opLTE": return cmp <= 0;
                case "opEQU": return cmp == 0;
                case "opNOTEQU": return cmp != 0;
                case "opGT": return cmp > 0;
                case "opGTE": return cmp >= 0;
                default: throw new SoapFault("Unknown condition operation " + op);
            }
        }

        static object[] Operand(XElement conditionItem, object item)
        {
            var values = conditionItem.Elements().Where(e => e.Name.LocalName == "Value").Select(v => v.Value).ToArray();
            switch ((string)conditionItem.Attribute("Type"))
            {
                case "tField": return new[] { FieldValue(item, values[0]) };
                case "tDate": return new object[] { ParseDate(values[0]) };
                default: return values;
            }
        }

        public static object FieldValue(object item, string field)
        {
            var property = item.GetType().GetProperty(field, BindingFlags.Public | BindingFlags.Instance | BindingFlags.IgnoreCase);
            if (property == null) throw new SoapFault("Invalid field name: " + field + " in condition");
            return property.GetValue(item);
        }

        static bool IsNull(object value) => value == null || value is DateTime && (DateTime)value == DateTime.MinValue;

        static DateTime ParseDate(string text)
        {
            DateTime date;
            if (DateTime.TryParseExact(text, new[] { "yyyy/MM/dd HH:mm:ss.fff", "yyyy/MM/dd HH:mm:ss" }, CultureInfo.InvariantCulture, DateTimeStyles.None, out date))
                return date;
            return DateTime.Parse(text, CultureInfo.InvariantCulture);
        }

        /// <summary>Dates compare as dates, numbers as numbers, the rest as text ignoring case; nothing sorts first.</summary>
        public static int Compare(object left, object right)
        {
            if (left == null || right == null) return left == null ? (right == null ? 0 : -1) : 1;
            if (left is DateTime || right is DateTime)
                return (left is DateTime ? (DateTime)left : ParseDate(left.ToString())).CompareTo(right is DateTime ? (DateTime)right : ParseDate(right.ToString()));
            string l = Convert.ToString(left, CultureInfo.InvariantCulture), r = Convert.ToString(right, CultureInfo.InvariantCulture);
            decimal ln, rn;
            if (decimal.TryParse(l, NumberStyles.Float, CultureInfo.InvariantCulture, out ln) && decimal.TryParse(r, NumberStyles.Float, CultureInfo.InvariantCulture, out rn))
                return ln.CompareTo(rn);
            return string.Compare(l, r, StringComparison.OrdinalIgnoreCase);
        }

        static bool Like(object value, object pattern) =>
            value != null && Regex.IsMatch(value.ToString(), "^" + Regex.Escape(pattern.ToString()).Replace("%", ".*").Replace("_", ".") + "$", RegexOptions.IgnoreCase | RegexOptions.Singleline);
    }
}
