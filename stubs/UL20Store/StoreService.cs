// Stand-in for the remote UL 2.0 file store that DALNELIO.DradeTec talks to: the SOAP endpoint
// (read with XmlSerializer over 080's own message contracts; plain HTTP on 127.0.0.1, one request per connection) and the upload/download servlet that
// moves password-zipped files. Libraries are real folders under one root, one folder per member id.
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
using DALNELIO.UL20Client;
using Ionic.Zip;

namespace UL20Store
{
    public class StoreService
    {
        public const string ServiceUser = "<AUTH_USERNAME>", ServicePassword = "<AUTH_PASSWORD>";
        public const string TransferUser = "USERNAME_PLACEHOLDER", TransferPassword = "PASSWORD_PLACEHOLDER";
        public const string ZipPassword = "<ZIP_PASSWORD>";
        const string SoapNs = "http://schemas.xmlsoap.org/soap/envelope/";
        const string UlNs = "http://fireflyback.quanelin.com/";

        class Account
        {
            public UserAccount Info;
            public string ManagerId;
        }

        readonly TcpListener listener;
        readonly string root;
        readonly object gate = new object();
        readonly Dictionary<string, Account> accounts = new Dictionary<string, Account>();
        readonly Dictionary<string, string> downloads = new Dictionary<string, string>();
        string sharedMemberId;

        public string[] SupportedFileTypes = { "doc", "docx", "pdf", "rtf", "txt", "epub", "kes" };

        /// <summary>port: where to listen on 127.0.0.1; rootDir: the folder tree the store keeps.</summary>
        public StoreService(int port, string rootDir)
        {
            root = Path.GetFullPath(rootDir);
            Directory.CreateDirectory(root);
            listener = new TcpListener(IPAddress.Loopback, port);
        }

        /// <summary>managerId: the member who manages this one (a teacher for a student), or null.</summary>
        public void AddAccount(string memberId, string username, string firstName, string lastName, string userType, string managerId)
        {
            accounts[memberId] = new Account { Info = new UserAccount { memberId = memberId, username = username, firstName = firstName, lastName = lastName, userTypeDescriptive = userType }, ManagerId = managerId };
            Directory.CreateDirectory(Path.Combine(root, memberId));
        }

        /// <summary>The member whose top folders are the shared collections everyone may read.</summary>
        public void SetSharedCollectionsOwner(string memberId)
        {
            sharedMemberId = memberId;
            Directory.CreateDirectory(Path.Combine(root, memberId));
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

        /// <summary>One HTTP/1.1 request per connection (answered with Connection: close).</summary>
        class Request
        {
            public string Path;
            public readonly Dictionary<string, string> Headers = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            public byte[] Body;
        }

        static string ReadLine(Stream s)
        {
            StringBuilder sb = new StringBuilder();
            int b;
            while ((b = s.ReadByte()) >= 0 && b != '\n') if (b != '\r') sb.Append((char)b);
            return sb.ToString();
        }

        static byte[] ReadBytes(Stream s, int count)
        {
            byte[] buf = new byte[count];
            for (int got = 0, n; got < count; got += n)
                if ((n = s.Read(buf, got, count - got)) <= 0) throw new EndOfStreamException();
            return buf;
        }

        static Request ReadRequest(Stream s)
        {
            Request req = new Request();
            req.Path = ReadLine(s).Split(' ')[1];
            for (string line; (line = ReadLine(s)).Length > 0; )
            {
                int colon = line.IndexOf(':');
                req.Headers[line.Substring(0, colon).Trim()] = line.Substring(colon + 1).Trim();
            }
            string value;
            if (req.Headers.ContainsKey("Expect"))
                s.Write(Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue\r\n\r\n"), 0, 25);
            if (req.Headers.TryGetValue("Content-Length", out value))
                req.Body = ReadBytes(s, int.Parse(value));
            else if (req.Headers.TryGetValue("Transfer-Encoding", out value) && value.Contains("chunked"))
            {
                MemoryStream ms = new MemoryStream();
                for (int size; (size = Convert.ToInt32(ReadLine(s).Split(';')[0], 16)) > 0; ReadLine(s))
                    ms.Write(ReadBytes(s, size), 0, size);
                ReadLine(s);
                req.Body = ms.ToArray();
            }
            else
                req.Body = new byte[0];
            return req;
        }

        static void Reply(Stream s, int status, string type, byte[] body, string extraHeader = null)
        {
            byte[] head = Encoding.ASCII.GetBytes("HTTP/1.1 " + status + " " + (status == 200 ? "OK" : status == 401 ? "Unauthorized" : status == 404 ? "Not Found" : "Internal Server Error") +
                "\r\nContent-Type: " + type + "\r\nContent-Length: " + body.Length + "\r\nConnection: close\r\n" + (extraHeader == null ? "" : extraHeader + "\r\n") + "\r\n");
            s.Write(head, 0, head.Length);
            s.Write(body, 0, body.Length);
            s.Flush();
        }

        void Serve(TcpClient client)
        {
            using (client)
            using (NetworkStream s = client.GetStream())
            {
                try
                {
                    Request req = ReadRequest(s);
                    string path = req.Path.Split('?')[0];
                    bool servlet = path.StartsWith("/fireflyweb/");
                    string auth;
                    string expected = "Basic " + Convert.ToBase64String(Encoding.UTF8.GetBytes(servlet ? TransferUser + ":" + TransferPassword : ServiceUser + ":" + ServicePassword));
                    if (!req.Headers.TryGetValue("Authorization", out auth) || auth != expected)
                        Reply(s, 401, "text/plain", Encoding.UTF8.GetBytes("Unauthorized"), "WWW-Authenticate: Basic realm=\"Privileged Users Only\"");
                    else if (path == "/fireflyweb/ul2/upload_file.do")
                        Reply(s, 200, "text/plain", Encoding.UTF8.GetBytes(Upload(req)));
                    else if (path.StartsWith("/fireflyweb/ul2/download/"))
                        Download(s, path.Substring("/fireflyweb/ul2/download/".Length));
                    else
                        Soap(s, req);
                }
                catch (Exception ex)
                {
                    try { Reply(s, 500, "text/plain", Encoding.UTF8.GetBytes(ex.Message)); } catch (Exception) { }
                }
            }
        }

        // ---------------- SOAP ----------------

        class Fault : Exception
        {
            public readonly string Kind;
            public Fault(string kind, string message) : base(message) { Kind = kind; }
        }

        void Soap(Stream s, Request req)
        {
            XmlDocument doc = new XmlDocument();
            doc.Load(new MemoryStream(req.Body));
            XmlNamespaceManager nm = new XmlNamespaceManager(doc.NameTable);
            nm.AddNamespace("s", SoapNs);
            XmlElement call = ((XmlElement)doc.SelectSingleNode("/s:Envelope/s:Body", nm)).ChildNodes.OfType<XmlElement>().First();
            string body;
            int status = 200;
            try
            {
                Type reqType = typeof(UL2Endpoint).Assembly.GetType("DALNELIO.UL20Client." + call.LocalName + "Request", true);
                object request = new XmlSerializer(reqType, new XmlRootAttribute(call.LocalName) { Namespace = UlNs }).Deserialize(new XmlNodeReader(call));
                object response;
                lock (gate) { response = Handle(call.LocalName, request); }
                StringWriter sw = new StringWriter();
                using (XmlWriter xw = XmlWriter.Create(sw, new XmlWriterSettings { OmitXmlDeclaration = true }))
                    new XmlSerializer(response.GetType(), new XmlRootAttribute(call.LocalName + "Response") { Namespace = UlNs }).Serialize(xw, response);
                body = sw.ToString();
            }
            catch (Exception ex)
            {
                Fault f = ex as Fault ?? new Fault("FileSystemProblem", ex.Message);
                string msg = System.Security.SecurityElement.Escape(f.Message);
                body = "<s:Fault><faultcode>s:Server</faultcode><faultstring>" + msg + "</faultstring><detail><ns2:" + f.Kind + " xmlns:ns2=\"" + UlNs + "\"><message>" + msg + "</message></ns2:" + f.Kind + "></detail></s:Fault>";
                status = 500;
            }
            Reply(s, status, "text/xml; charset=utf-8", Encoding.UTF8.GetBytes("<s:Envelope xmlns:s=\"" + SoapNs + "\"><s:Body>" + body + "</s:Body></s:Envelope>"));
        }

        object Handle(string op, object request)
        {
            dynamic r = request;
            switch (op)
            {
                case "isUp": return new isUpResponse(true);
                case "getSupportedFileTypes": return new getSupportedFileTypesResponse(SupportedFileTypes);
                case "getVisibleLibraries": return new getVisibleLibrariesResponse(Visible(r.userMemberId));
                case "getVisibleLibrariesNewFFShape": return new getVisibleLibrariesNewFFShapeResponse(Visible(r.userMemberId));
                case "getFileSystemPrivileges": return new getFileSystemPrivilegesResponse(Privileges(r.userMemberId, r.fileSystemNode));
                case "getFileSystemPrivilegesForMultipleNodes":
                    string asker = r.userMemberId;
                    return new getFileSystemPrivilegesForMultipleNodesResponse(((FileSystemNode[])r.fileSystemNodes ?? new FileSystemNode[0]).Select(n => Privileges(asker, n)).ToArray());
            }
            string user = r.userMemberId;
            switch (op)
            {
                case "listDirectoryContents":
                {
                    string dir = Demand(user, r.fileSystemNode, "listDirectoryContents");
                    if (!Directory.Exists(dir)) throw new Fault("FileSystemProblem", "Not a directory");
                    return new listDirectoryContentsResponse(new DirectoryContents {
                        directories = Directory.GetDirectories(dir).Select(Path.GetFileName).OrderBy(n => n).ToArray(),
                        files = Directory.GetFiles(dir).Select(Path.GetFileName).OrderBy(n => n).ToArray() });
                }
                case "exists":
                {
                    string p = Demand(user, r.fileSystemNode, "exists");
                    return new existsResponse(File.Exists(p) || Directory.Exists(p));
                }
                case "computeStats":
                {
                    string p = Demand(user, r.fileSystemNode, "computeStats");
                    if (File.Exists(p))
                        return new computeStatsResponse(new StorageStats { sizeInBytes = new FileInfo(p).Length.ToString(), lastModifiedDate = File.GetLastWriteTime(p).ToString("s") });
                    if (!Directory.Exists(p)) throw new Fault("FileSystemProblem", "No such file or directory");
                    return new computeStatsResponse(new StorageStats { sizeInBytes = Directory.GetFiles(p, "*", SearchOption.AllDirectories).Sum(f => new FileInfo(f).Length).ToString(), lastModifiedDate = Directory.GetLastWriteTime(p).ToString("s") });
                }
                case "createDirectory":
                    Directory.CreateDirectory(Demand(user, r.fileSystemNode, "createDirectory"));
                    return new createDirectoryResponse();
                case "delete":
                {
                    string p = Demand(user, r.fileSystemNode, "delete");
                    if (File.Exists(p)) File.Delete(p);
                    else if (Directory.Exists(p)) Directory.Delete(p, true);
                    else throw new Fault("FileSystemProblem", "No such file or directory");
                    return new deleteResponse();
                }
                case "move":
                case "copy":
                {
                    string from = Demand(user, r.fromFileSystemNode, op + "From");
                    string to = Demand(user, r.toFileSystemNode, op + "To");
                    Transfer(from, to, r.overwriteIfExists, op == "move");
                    return op == "move" ? (object)new moveResponse() : new copyResponse();
                }
                case "copyToMultipleDestinations":
                {
                    string from = Demand(user, r.sourceFileSystemNode, "copyFrom");
                    string name = string.IsNullOrEmpty((string)r.destinationFileName) ? Path.GetFileName(from) : (string)r.destinationFileName;
                    List<string> failed = new List<string>();
                    foreach (string dest in (string[])r.destinations ?? new string[0])
                    {
                        try
                        {
                            string folder = Demand(user, new FileSystemNode { ownerMemberId = dest, relativePath = "\\" + r.destinationNewFolderName }, "copyTo");
                            Directory.CreateDirectory(folder);
                            Transfer(from, Path.Combine(folder, name), r.overwriteIfExists, false);
                        }
                        catch (Exception) { failed.Add(dest); }
                    }
                    return new copyToMultipleDestinationsResponse(failed.ToArray());
                }
                case "getFileDownloadLocation":
                {
                    string p = Demand(user, r.fileSystemNode, "download");
                    if (!File.Exists(p)) throw new Fault("FileSystemProblem", "No such file");
                    string token = Guid.NewGuid().ToString("N");
                    downloads[token] = p;
                    return new getFileDownloadLocationResponse("/fireflyweb/ul2/download/" + token);
                }
            }
            throw new Fault("FileSystemProblem", "Operation not supported by the stand-in: " + op);
        }

        static void Transfer(string from, string to, bool overwrite, bool move)
        {
            if (File.Exists(to) || Directory.Exists(to))
            {
                if (!overwrite) throw new Fault("FileSystemProblem", "Destination exists");
                if (File.Exists(to)) File.Delete(to); else Directory.Delete(to, true);
            }
            if (File.Exists(from))
            {
                if (move) File.Move(from, to); else File.Copy(from, to);
            }
            else if (Directory.Exists(from))
            {
                if (move) Directory.Move(from, to);
                else
                {
                    foreach (string d in Directory.GetDirectories(from, "*", SearchOption.AllDirectories)) Directory.CreateDirectory(to + d.Substring(from.Length));
                    Directory.CreateDirectory(to);
                    foreach (string f in Directory.GetFiles(from, "*", SearchOption.AllDirectories)) File.Copy(f, to + f.Substring(from.Length));
                }
            }
            else throw new Fault("FileSystemProblem", "No such file or directory");
        }

        VisibleLibraries Visible(string user)
        {
            Account me;
            if (user == null || !accounts.TryGetValue(user, out me)) throw new Fault("OperationNotPermitted", "Unknown member " + user);
            VisibleLibraries v = new VisibleLibraries { userAccount = me.Info };
            v.managedAccounts = accounts.Values.Where(a => a.ManagerId == user).Select(a => a.Info).ToArray();
            v.parentAccounts = accounts.Values.Where(a => a.Info.memberId == me.ManagerId).Select(a => a.Info).ToArray();
            if (sharedMemberId != null)
                v.sharedCollections = new SharedCollections { memberId = sharedMemberId, collectionNames = Directory.GetDirectories(Path.Combine(root, sharedMemberId)).Select(Path.GetFileName).OrderBy(n => n).ToArray() };
            return v;
        }

        /// <summary>
        /// The store's rules: a member may do everything in its own library and in those of the
        /// members it manages, except delete or move the library root; it may only read (list,
        /// stats, exists, download, copy from) its manager's library and the shared collections;
        /// anything else is refused.
        /// </summary>
        FileSystemPrivileges Privileges(string user, FileSystemNode node)
        {
            FileSystemPrivileges p = new FileSystemPrivileges();
            if (user == null || node == null || !accounts.ContainsKey(user)) return p;
            string owner = node.ownerMemberId;
            Account ownerAccount;
            bool full = owner == user || (accounts.TryGetValue(owner ?? "", out ownerAccount) && ownerAccount.ManagerId == user);
            bool read = full || owner == accounts[user].ManagerId || (owner != null && owner == sharedMemberId);
            if (!read || Resolve(node) == null) return p;
            p.listDirectoryContentsAllowed = p.computeStatsAllowed = p.existsAllowed = p.downloadAllowed = p.copyFromAllowed = true;
            if (full)
            {
                bool isRoot = Resolve(node) == Path.Combine(root, owner);
                p.createDirectoryAllowed = p.uploadAllowed = p.copyToAllowed = p.moveToAllowed = true;
                p.deleteAllowed = p.moveFromAllowed = !isRoot;
            }
            return p;
        }

        string Demand(string user, FileSystemNode node, string privilege)
        {
            FileSystemPrivileges p = Privileges(user, node);
            if (!(bool)typeof(FileSystemPrivileges).GetProperty(privilege + "Allowed").GetValue(p))
                throw new Fault("OperationNotPermitted", "Not permitted: " + privilege);
            return Resolve(node);
        }

        /// <summary>The real path of a node, or null when it names no library or leaves it.</summary>
        string Resolve(FileSystemNode node)
        {
            if (node == null || string.IsNullOrEmpty(node.ownerMemberId) || !(accounts.ContainsKey(node.ownerMemberId) || node.ownerMemberId == sharedMemberId)) return null;
            string lib = Path.Combine(root, node.ownerMemberId);
            string rel = (node.relativePath ?? "").Replace('\\', '/').Trim('/');
            string full = Path.GetFullPath(rel.Length == 0 ? lib : Path.Combine(lib, rel)).TrimEnd('/');
            return full == lib || full.StartsWith(lib + "/") ? full : null;
        }

        // ---------------- servlet ----------------

        string Upload(Request req)
        {
            string boundary = req.Headers["Content-Type"].Split(new[] { "boundary=" }, StringSplitOptions.None)[1];
            Dictionary<string, byte[]> parts = Multipart(req.Body, boundary);
            string user = Encoding.UTF8.GetString(parts["userMemberId"]);
            FileSystemNode node = new FileSystemNode { ownerMemberId = Encoding.UTF8.GetString(parts["ownerMemberId"]), relativePath = Encoding.UTF8.GetString(parts["relativePath"]) };
            try
            {
                string target;
                lock (gate) { target = Demand(user, node, "upload"); }
                if (Directory.Exists(target)) throw new Exception("A directory has that name");
                using (ZipFile zip = ZipFile.Read(new MemoryStream(parts["file"])))
                using (FileStream fs = new FileStream(target, FileMode.Create))
                {
                    zip[0].ExtractWithPassword(fs, ZipPassword);
                }
                return "SUCCESS";
            }
            catch (Exception ex)
            {
                return "FAILURE (" + ex.Message.Replace("|", "/") + ")";
            }
        }

        static Dictionary<string, byte[]> Multipart(byte[] body, string boundary)
        {
            Dictionary<string, byte[]> parts = new Dictionary<string, byte[]>();
            byte[] sep = Encoding.ASCII.GetBytes("\r\n--" + boundary);
            List<int> marks = new List<int>();
            for (int i = 0; i + sep.Length <= body.Length; i++)
            {
                int k = 0;
                while (k < sep.Length && body[i + k] == sep[k]) k++;
                if (k == sep.Length) { marks.Add(i); i += sep.Length - 1; }
            }
            for (int m = 0; m + 1 < marks.Count; m++)
            {
                int start = marks[m] + sep.Length + 2, end = marks[m + 1];
                string text = Encoding.UTF8.GetString(body, start, end - start);
                int headerEnd = text.IndexOf("\r\n\r\n");
                string headers = text.Substring(0, headerEnd);
                int nameAt = headers.IndexOf("name=\"") + 6;
                string name = headers.Substring(nameAt, headers.IndexOf('"', nameAt) - nameAt);
                int dataStart = start + Encoding.UTF8.GetByteCount(text.Substring(0, headerEnd + 4));
                parts[name] = body.Skip(dataStart).Take(end - dataStart).ToArray();
            }
            return parts;
        }

        void Download(Stream s, string token)
        {
            string path;
            lock (gate)
            {
                if (!downloads.TryGetValue(token, out path)) { Reply(s, 404, "text/plain", Encoding.UTF8.GetBytes("Unknown download")); return; }
                downloads.Remove(token);
            }
            MemoryStream ms = new MemoryStream();
            using (ZipFile zip = new ZipFile())
            {
                zip.Password = ZipPassword;
                zip.AddEntry(Path.GetFileName(path), File.ReadAllBytes(path));
                zip.Save(ms);
            }
            Reply(s, 200, "application/zip", ms.ToArray());
        }
    }
}
