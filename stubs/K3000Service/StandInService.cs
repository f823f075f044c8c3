// Stand-in for the K3000 SOAP web service (document/literal SOAP 1.1) that NorveVel.K3000Service calls.
// It listens on 127.0.0.1 (plain HTTP, one request per connection), reads each envelope with XmlSerializer over NorveVel's own message types,
// keeps what is saved in memory (found again until deleted). As a licence-server stand-in it refuses every login
// (203 for a right password, 200 otherwise); OpenSession opens a session for a test in process.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using System.Xml;
using System.Xml.Serialization;
using NorveVel;

namespace K3000Stand
{
    public class StandInService
    {
        const string SoapNs = "http://schemas.xmlsoap.org/soap/envelope/";
        readonly TcpListener listener;
        readonly string url;
        readonly object gate = new object();
        readonly Dictionary<string, UserType> users = new Dictionary<string, UserType>(StringComparer.OrdinalIgnoreCase);
        readonly Dictionary<string, UserType> sessions = new Dictionary<string, UserType>();
        readonly Dictionary<string, TaskType> tasks = new Dictionary<string, TaskType>();
        readonly Dictionary<string, AssignmentType> assignments = new Dictionary<string, AssignmentType>();
        readonly Dictionary<string, AssignmentLogType> logs = new Dictionary<string, AssignmentLogType>();
        readonly Dictionary<string, AnswerType> answers = new Dictionary<string, AnswerType>();
        readonly Dictionary<string, QuestionMapType> maps = new Dictionary<string, QuestionMapType>();
        readonly Dictionary<string, DocumentType> documents = new Dictionary<string, DocumentType>();
        readonly Dictionary<string, ClientBlobType> blobs = new Dictionary<string, ClientBlobType>();
        int nextId;

        /// <summary>Data points received by LogDataPoints, in arrival order.</summary>
        public readonly List<DataPointType> LoggedDataPoints = new List<DataPointType>();

        /// <summary>Listens on 127.0.0.1:port; any path is the service.</summary>
        public StandInService(int port)
        {
            listener = new TcpListener(IPAddress.Loopback, port);
            url = "http://127.0.0.1:" + port + "/ws/k3000";
        }

        public void AddUser(string login, string password, RoleType role)
        {
            users[login] = new UserType { UserId = (users.Count + 1).ToString(), Login = login, DisplayUsername = login, Password = password, Active = true, Role = role };
        }

        /// <summary>Opens a session for the user, as no login does; returns its id.</summary>
        public string OpenSession(string login)
        {
            lock (gate)
            {
                string sid = Guid.NewGuid().ToString();
                sessions[sid] = users[login];
                return sid;
            }
        }

        public void Start()
        {
            listener.Start();
            new Thread(() => { while (true) { try { TcpClient c = listener.AcceptTcpClient(); new Thread(() => Serve(c)) { IsBackground = true }.Start(); } catch (Exception) { return; } } }) { IsBackground = true }.Start();
        }

        public void Stop()
        {
            listener.Stop();
        }

        static string ReadLine(Stream s)
        {
            StringBuilder sb = new StringBuilder();
            int b;
            while ((b = s.ReadByte()) >= 0 && b != '\n') if (b != '\r') sb.Append((char)b);
            return sb.ToString();
        }

        /// <summary>One HTTP/1.1 POST per connection, answered with Connection: close.</summary>
        void Serve(TcpClient client)
        {
            using (client)
            using (NetworkStream stream = client.GetStream())
            {
                ReadLine(stream);
                Dictionary<string, string> headers = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
                for (string line; (line = ReadLine(stream)).Length > 0; )
                    headers[line.Substring(0, line.IndexOf(':')).Trim()] = line.Substring(line.IndexOf(':') + 1).Trim();
                if (headers.ContainsKey("Expect"))
                    stream.Write(Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue\r\n\r\n"), 0, 25);
                byte[] body = new byte[headers.ContainsKey("Content-Length") ? int.Parse(headers["Content-Length"]) : 0];
                for (int got = 0, n; got < body.Length; got += n)
                    if ((n = stream.Read(body, got, body.Length - got)) <= 0) return;
                int status;
                byte[] reply = Encoding.UTF8.GetBytes("<?xml version=\"1.0\" encoding=\"utf-8\"?><s:Envelope xmlns:s=\"" + SoapNs + "\"><s:Body>" + Answer(body, out status) + "</s:Body></s:Envelope>");
                byte[] head = Encoding.ASCII.GetBytes("HTTP/1.1 " + (status == 200 ? "200 OK" : "500 Internal Server Error") + "\r\nContent-Type: text/xml; charset=utf-8\r\nContent-Length: " + reply.Length + "\r\nConnection: close\r\n\r\n");
                stream.Write(head, 0, head.Length);
                stream.Write(reply, 0, reply.Length);
            }
        }

        string Answer(byte[] envelope, out int status)
        {
            string reply;
            try
            {
                XmlDocument doc = new XmlDocument();
                doc.Load(new MemoryStream(envelope));
                XmlNamespaceManager nm = new XmlNamespaceManager(doc.NameTable);
                nm.AddNamespace("s", SoapNs);
                XmlElement body = (XmlElement)doc.SelectSingleNode("/s:Envelope/s:Body", nm);
                XmlElement req = body.ChildNodes.OfType<XmlElement>().First();
                Type reqType = typeof(RequestType).Assembly.GetType("NorveVel." + req.LocalName, true);
                RequestType request = (RequestType)new XmlSerializer(reqType).Deserialize(new XmlNodeReader(req));
                ResponseType response;
                lock (gate)
                {
                    response = Handle(request);
                    response.RequestId = request.RequestId;
                    response.ResponseId = (++nextId).ToString();
                }
                StringWriter sw = new StringWriter();
                using (XmlWriter xw = XmlWriter.Create(sw, new XmlWriterSettings { OmitXmlDeclaration = true }))
                {
                    new XmlSerializer(response.GetType()).Serialize(xw, response);
                }
                reply = sw.ToString();
                status = 200;
            }
            catch (Exception ex)
            {
                reply = "<s:Fault><faultcode>s:Server</faultcode><faultstring>" + System.Security.SecurityElement.Escape(ex.Message) + "</faultstring></s:Fault>";
                status = 500;
            }
            return reply;
        }

        static T Fail<T>(T r, int code, string text) where T : ResponseType
        {
            r.Success = false;
            r.Errors = new[] { new MessageType { Code = code, Description = text } };
            return r;
        }

        string NewId(string id)
        {
            return string.IsNullOrEmpty(id) ? (++nextId).ToString() : id;
        }

        ResponseType Handle(RequestType request)
        {
            LoginRequest login = request as LoginRequest;
            if (login != null)
            {
                UserType u;
                if (login.Username == null || !users.TryGetValue(login.Username, out u) || u.Password != login.Password)
                    return Fail(new LoginResponse(), 200, "Invalid user or password");
                return Fail(new LoginResponse(), 203, "Invalid license type");
            }
            UserType user;
            if (request.SessionId == null || !sessions.TryGetValue(request.SessionId, out user))
                return Fail((ResponseType)Activator.CreateInstance(Type.GetType(request.GetType().FullName.Replace("Request", "Response") + ", NorveVel")), 206, "Session has expired");
            switch (request.GetType().Name)
            {
                case "KeepSessionAliveRequest": return new KeepSessionAliveResponse { Success = true };
                case "LogoutRequest": sessions.Remove(request.SessionId); return new LogoutResponse { Success = true };
                case "GetUrlRequest":
                    GetUrlRequest gu = (GetUrlRequest)request;
                    return new GetUrlResponse { Success = true, Url = url + "/" + gu.UrlType + "/" + gu.EntityId };
                case "FindUsersRequest":
                    FindUsersRequest fu = (FindUsersRequest)request;
                    return new FindUsersResponse { Success = true, Users = users.Values.Where(x => fu.UserIds == null || fu.UserIds.Contains(x.UserId)).Select(Public).ToArray() };
                case "FindClientDataRequest": return new FindClientDataResponse { Success = true, ClientData = new ClientDataType[0] };
                case "FindCampusesRequest": return new FindCampusesResponse { Success = true, Campuses = new CampusType[0] };
                case "FindClassesRequest": return new FindClassesResponse { Success = true, Classes = new ClassType[0] };
                case "FindTagsRequest":
                    return new FindTagsResponse { Success = true, Tags = tasks.Values.Where(t => t.Tags != null).SelectMany(t => t.Tags).Distinct().Select(t => new TagType { TagId = t, Name = t }).ToArray() };
                case "FindTasksRequest":
                    FindTasksRequest ft = (FindTasksRequest)request;
                    return new FindTasksResponse { Success = true, Tasks = tasks.Values.Where(t => (ft.TaskIds == null || ft.TaskIds.Contains(t.TaskId)) && (ft.OwnerId == null || ft.OwnerId == t.OwnerId) && (ft.Tag == null || (t.Tags != null && t.Tags.Contains(ft.Tag)))).ToArray() };
                case "SaveTaskRequest":
                    TaskType task = ((SaveTaskRequest)request).Task;
                    task.TaskId = NewId(task.TaskId);
                    if (task.OwnerId == null) task.OwnerId = user.UserId;
                    tasks[task.TaskId] = task;
                    return new SaveTaskResponse { Success = true, Task = task };
                case "DeleteTaskRequest":
                    DeleteTaskResponse dt = new DeleteTaskResponse();
                    return tasks.Remove(((DeleteTaskRequest)request).TaskId) ? Ok(dt) : Fail(dt, 404, "No such task");
                case "FindAssignmentsRequest":
                    FindAssignmentsRequest fa = (FindAssignmentsRequest)request;
                    return new FindAssignmentsResponse { Success = true, Assignments = assignments.Values.Where(a => (fa.AssignmentIds == null || fa.AssignmentIds.Contains(a.AssignmentId)) && (fa.TaskId == null || fa.TaskId == a.TaskId) && (fa.StudentId == null || fa.StudentId == a.StudentId)).ToArray() };
                case "SaveAssignmentsRequest":
                    AssignmentType[] sa = ((SaveAssignmentsRequest)request).Assignments ?? new AssignmentType[0];
                    foreach (AssignmentType a in sa) { a.AssignmentId = NewId(a.AssignmentId); assignments[a.AssignmentId] = a; }
                    return new SaveAssignmentsResponse { Success = true, Assignments = sa };
                case "DeleteAssignmentsRequest":
                    DeleteAssignmentsResponse da = new DeleteAssignmentsResponse();
                    string[] ids = ((DeleteAssignmentsRequest)request).AssignmentIds ?? new string[0];
                    return ids.Count(id => assignments.Remove(id)) == ids.Length ? Ok(da) : Fail(da, 404, "No such assignment");
                case "FindAssignmentLogsRequest":
                    string aid = ((FindAssignmentLogsRequest)request).AssignmentId;
                    return new FindAssignmentLogsResponse { Success = true, AssignmentLogs = logs.Values.Where(l => aid == null || l.AssignmentId == aid).ToArray() };
                case "SaveAssignmentLogRequest":
                    AssignmentLogType log = ((SaveAssignmentLogRequest)request).AssignmentLog;
                    log.AssignmentLogId = NewId(log.AssignmentLogId);
                    logs[log.AssignmentLogId] = log;
                    return new SaveAssignmentLogResponse { Success = true, AssignmentLog = log };
                case "FindAnswersRequest":
                    string anid = ((FindAnswersRequest)request).AssignmentId;
                    return new FindAnswersResponse { Success = true, Answers = answers.Values.Where(a => anid == null || a.AssignmentId == anid).ToArray() };
                case "SaveAnswersRequest":
                    AnswerType[] an = ((SaveAnswersRequest)request).Answers ?? new AnswerType[0];
                    foreach (AnswerType a in an) { a.AnswerId = NewId(a.AnswerId); answers[a.AnswerId] = a; }
                    return new SaveAnswersResponse { Success = true, Answers = an };
                case "FindQuestionMapsRequest":
                    FindQuestionMapsRequest fq = (FindQuestionMapsRequest)request;
                    return new FindQuestionMapsResponse { Success = true, QuestionMaps = maps.Values.Where(m => (fq.QuestionMapIds == null || fq.QuestionMapIds.Contains(m.QuestionMapId)) && (fq.DocumentId == null || fq.DocumentId == m.DocumentId)).ToArray() };
                case "SaveQuestionMapRequest":
                    QuestionMapType map = ((SaveQuestionMapRequest)request).QuestionMap;
                    map.QuestionMapId = NewId(map.QuestionMapId);
                    maps[map.QuestionMapId] = map;
                    return new SaveQuestionMapResponse { Success = true, QuestionMap = map };
                case "DeleteQuestionMapRequest":
                    DeleteQuestionMapResponse dq = new DeleteQuestionMapResponse();
                    return maps.Remove(((DeleteQuestionMapRequest)request).QuestionMapId) ? Ok(dq) : Fail(dq, 404, "No such question map");
                case "FindDocumentsRequest":
                    FindDocumentsRequest fd = (FindDocumentsRequest)request;
                    return new FindDocumentsResponse { Success = true, Documents = documents.Values.Where(d => (fd.DocumentIds == null || fd.DocumentIds.Contains(d.DocumentId)) && (fd.OwnerId == null || fd.OwnerId == d.OwnerId)).ToArray() };
                case "SaveDocumentRequest":
                    DocumentType document = ((SaveDocumentRequest)request).Document;
                    document.DocumentId = NewId(document.DocumentId);
                    if (document.OwnerId == null) document.OwnerId = user.UserId;
                    documents[document.DocumentId] = document;
                    return new SaveDocumentResponse { Success = true, Document = document };
                case "FindClientBlobsRequest":
                    FindClientBlobsRequest fb = (FindClientBlobsRequest)request;
                    string owner = fb.UserId ?? user.UserId;
                    return new FindClientBlobsResponse { Success = true, ClientBlobs = blobs.Values.Where(b => b.UserId == owner && (fb.Names == null || fb.Names.Contains(b.Name))).ToArray() };
                case "SaveClientBlobsRequest":
                    ClientBlobType[] sb = ((SaveClientBlobsRequest)request).ClientBlobs ?? new ClientBlobType[0];
                    foreach (ClientBlobType b in sb) { if (b.UserId == null) b.UserId = user.UserId; b.ClientBlobId = NewId(b.ClientBlobId); blobs[b.ClientBlobId] = b; }
                    return new SaveClientBlobsResponse { Success = true, ClientBlobs = sb };
                case "LogDataPointsRequest":
                    LoggedDataPoints.AddRange(((LogDataPointsRequest)request).DataPoints ?? new DataPointType[0]);
                    return new LogDataPointsResponse { Success = true };
            }
            throw new NotSupportedException(request.GetType().Name);
        }

        static UserType Public(UserType u)
        {
            return new UserType { UserId = u.UserId, Login = u.Login, DisplayUsername = u.DisplayUsername, FirstName = u.FirstName, LastName = u.LastName, Email = u.Email, Active = u.Active, Role = u.Role };
        }

        static T Ok<T>(T r) where T : ResponseType
        {
            r.Success = true;
            return r;
        }
    }
}
