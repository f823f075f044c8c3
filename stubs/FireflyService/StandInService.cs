// Stand-in for the account and data web service (FireflyEndpoint, document/literal SOAP 1.1) that
// 060's FFProxy calls. It listens on 127.0.0.1: a GET on FFUrl answers the service address (as the
// real FFUrl does), a POST there is one SOAP call, read and answered with XmlSerializer over 060's
// own message types. As a licence-server stand-in it refuses every login: a right password gets the
// licence error (203), anything else 200; OpenSession opens a session for a test in process. Blobs,
// data points and client updates are kept in memory and can be listed.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Reflection;
using System.ServiceModel;
using System.Text;
using System.Threading;
using System.Xml;
using System.Xml.Serialization;
using IxvaTec;
using WebServiceProxy;
using WebServiceProxy.FFProxy;

namespace FireflyStand
{
    public class StandInService
    {
        const string SoapNs = "http://schemas.xmlsoap.org/soap/envelope/";
        const string ServiceNs = "http://fireflyback.example/";

        class User
        {
            public userBean Bean;
            public string Password;
        }

        class Blob
        {
            public string Owner, Type, Name;
            public int Version;
            public byte[] Data;
        }

        readonly HttpListener listener = new HttpListener();
        readonly object gate = new object();
        readonly Dictionary<string, User> users = new Dictionary<string, User>(StringComparer.OrdinalIgnoreCase);
        readonly Dictionary<string, string> ssoTokens = new Dictionary<string, string>();
        readonly Dictionary<string, User> sessions = new Dictionary<string, User>();
        readonly List<Blob> blobs = new List<Blob>();
        readonly List<languageBean> languages = new List<languageBean>();
        readonly Dictionary<Tuple<string, string, string>, string> glossary = new Dictionary<Tuple<string, string, string>, string>();
        int nextId;

        /// <summary>Data points received by LogDataPoints, in arrival order.</summary>
        public readonly List<dataPointBean> DataPoints = new List<dataPointBean>();

        /// <summary>Client update records received by LogClientUpdates, in arrival order.</summary>
        public readonly List<clientUpdateBean> ClientUpdates = new List<clientUpdateBean>();

        public StandInService(int port)
        {
            FFUrl = "http://127.0.0.1:" + port + "/fireflyback/";
            listener.Prefixes.Add(FFUrl);
        }

        /// <summary>The address to give K3000Access/FFProxy; a GET on it answers ServiceUrl.</summary>
        public string FFUrl { get; private set; }

        public string ServiceUrl { get { return FFUrl + "FireflyService"; } }

        public string AddUser(string login, string password, LORNETIXRoleType role)
        {
            lock (gate)
            {
                string id = (users.Count + 1).ToString();
                users[login] = new User
                {
                    Bean = new userBean { userId = id, userName = login, firstName = login, lastName = "", active = true, role = role == LORNETIXRoleType.Student ? roleValues.STUDENT : roleValues.NON_STUDENT },
                    Password = password
                };
                return id;
            }
        }

        /// <summary>An SSO token that names the given user to the desktop SSO logins (refused like every login).</summary>
        public void AddSsoToken(string token, string login)
        {
            lock (gate) ssoTokens[token] = login;
        }

        /// <summary>Opens a session for the user, as no login does; returns its id.</summary>
        public string OpenSession(string login)
        {
            lock (gate)
            {
                string session = Guid.NewGuid().ToString();
                sessions[session] = users[login];
                return session;
            }
        }

        public void AddLanguage(string id, string name)
        {
            lock (gate) languages.Add(new languageBean { languageId = id, languageName = name });
        }

        public void AddTranslation(string from, string to, string text, string translation)
        {
            lock (gate) glossary[Tuple.Create(from, to, text)] = translation;
        }

        public void Start()
        {
            listener.Start();
            new Thread(() =>
            {
                while (listener.IsListening)
                {
                    HttpListenerContext ctx;
                    try { ctx = listener.GetContext(); } catch (Exception) { break; }
                    ThreadPool.QueueUserWorkItem(_ => Serve(ctx));
                }
            }) { IsBackground = true }.Start();
        }

        public void Stop()
        {
            listener.Close();
        }

        void Serve(HttpListenerContext ctx)
        {
            string reply;
            try
            {
                if (ctx.Request.HttpMethod == "GET")
                {
                    Write(ctx, 200, "text/plain", ServiceUrl);
                    return;
                }
                XmlDocument doc = new XmlDocument();
                doc.Load(ctx.Request.InputStream);
                XmlNamespaceManager nm = new XmlNamespaceManager(doc.NameTable);
                nm.AddNamespace("s", SoapNs);
                XmlElement wrapper = doc.SelectSingleNode("/s:Envelope/s:Body", nm).ChildNodes.OfType<XmlElement>().First();
                MethodInfo op = typeof(FireflyEndpoint).GetMethod(wrapper.LocalName);
                FieldInfo member = op.GetParameters()[0].ParameterType.GetFields().FirstOrDefault();
                object bean = null;
                XmlElement arg = wrapper.ChildNodes.OfType<XmlElement>().FirstOrDefault();
                if (member != null && arg != null)
                    bean = new XmlSerializer(member.FieldType, new XmlRootAttribute(arg.LocalName) { Namespace = "" }).Deserialize(new XmlNodeReader(arg));
                object result;
                lock (gate) { result = Handle(op.Name, bean); }
                if (result is responseBean)
                    ((responseBean)result).responseId = (++nextId).ToString();
                StringBuilder sb = new StringBuilder();
                using (XmlWriter xw = XmlWriter.Create(sb, new XmlWriterSettings { OmitXmlDeclaration = true }))
                {
                    xw.WriteStartElement("s", "Envelope", SoapNs);
                    xw.WriteStartElement("s", "Body", SoapNs);
                    xw.WriteStartElement(op.Name + "Response", ServiceNs);
                    XmlSerializerNamespaces none = new XmlSerializerNamespaces();
                    none.Add("", "");
                    new XmlSerializer(result.GetType(), new XmlRootAttribute("return") { Namespace = "" }).Serialize(xw, result, none);
                    xw.WriteEndElement();
                    xw.WriteEndElement();
                    xw.WriteEndElement();
                }
                reply = sb.ToString();
            }
            catch (Exception ex)
            {
                Write(ctx, 500, "text/xml; charset=utf-8", "<s:Envelope xmlns:s=\"" + SoapNs + "\"><s:Body><s:Fault><faultcode>s:Server</faultcode><faultstring>"
                    + SecurityElementEscape(ex.Message) + "</faultstring></s:Fault></s:Body></s:Envelope>");
                return;
            }
            Write(ctx, 200, "text/xml; charset=utf-8", reply);
        }

        static string SecurityElementEscape(string s)
        {
            return System.Security.SecurityElement.Escape(s);
        }

        static void Write(HttpListenerContext ctx, int status, string contentType, string text)
        {
            byte[] bytes = Encoding.UTF8.GetBytes(text);
            ctx.Response.StatusCode = status;
            ctx.Response.ContentType = contentType;
            ctx.Response.ContentLength64 = bytes.Length;
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length);
            ctx.Response.Close();
        }

        static T Fail<T>(T response, WebProxyErrorCode code, string description) where T : responseBean
        {
            response.success = false;
            response.errors = new[] { new messageBean { code = (int)code, description = description, entityId = "0" } };
            return response;
        }

        static loginResponseBean SignIn(User user)
        {
            if (user == null)
                return Fail(new loginResponseBean(), WebProxyErrorCode.InvalidUserOrPassword, "Invalid user name or password.");
            return Fail(new loginResponseBean(), WebProxyErrorCode.InvalidLicenseType, "The user holds no licence of this type.");
        }

        User FindUser(string login)
        {
            User user;
            return login != null && users.TryGetValue(login, out user) ? user : null;
        }

        object Handle(string op, object bean)
        {
            requestBean request = bean as requestBean;
            switch (op)
            {
                case "isUp":
                    return true;
                case "Login":
                case "GoogleLogin":
                    {
                        loginRequestBean r = (loginRequestBean)bean;
                        User user = FindUser(r.userName);
                        return SignIn(user != null && user.Password == r.password ? user : null);
                    }
                case "LoginSSO":
                    {
                        loginSSORequestBean r = (loginSSORequestBean)bean;
                        return SignIn(FindUser(r.userName));
                    }
                case "LoginDesktopSSOUser":
                case "LoginDesktopSSOUserFromAuthToken":
                    {
                        loginDesktopSSORequestBean r = (loginDesktopSSORequestBean)bean;
                        string login;
                        return SignIn(r.ssoToken != null && ssoTokens.TryGetValue(r.ssoToken, out login) ? FindUser(login) : null);
                    }
                case "GetLanguages":
                    return new languageResponseBean { success = true, languages = languages.ToArray() };
                case "GetTranslation":
                    {
                        translateRequestBean r = (translateRequestBean)bean;
                        var hit = glossary.Where(g => (string.IsNullOrEmpty(r.fromLanguage) || g.Key.Item1 == r.fromLanguage) && g.Key.Item2 == r.toLanguage && g.Key.Item3 == r.text).ToList();
                        if (hit.Count == 0)
                            return Fail(new translateResponseBean(), WebProxyErrorCode.UnexpectedException, "No translation for the text.");
                        return new translateResponseBean { success = true, translation = hit[0].Value, detectedLanguage = string.IsNullOrEmpty(r.fromLanguage) ? hit[0].Key.Item1 : null };
                    }
                case "LogClientUpdates":
                    ClientUpdates.AddRange(((logClientUpdateRequestBean)bean).clientUpdates ?? new clientUpdateBean[0]);
                    return new responseBean { success = true };
                case "ValidateUserByMemberId":
                    {
                        string id = ((userValidationRequestBean)bean).memberId;
                        return users.Values.Any(u => u.Bean.userId == id) ? new responseBean { success = true } : Fail(new responseBean(), WebProxyErrorCode.InvalidUserOrPassword, "No such member.");
                    }
            }

            // Everything below needs a live session.
            if (request == null || request.sessionId == null || !sessions.ContainsKey(request.sessionId))
            {
                responseBean expired = op == "FindClientData" ? new findClientDataResponseBean() : op == "FindClientBlob" ? new findClientBlobResponseBean() : op == "GetVoiceList" ? (responseBean)new voiceDataResponseBean() : new responseBean();
                return Fail(expired, WebProxyErrorCode.SessionHasExpired, "The session has expired.");
            }
            switch (op)
            {
                case "Logout":
                    sessions.Remove(request.sessionId);
                    return new responseBean { success = true };
                case "KeepSessionAlive":
                    return new responseBean { success = true };
                case "LogDataPoints":
                    DataPoints.AddRange(((logDataPointRequestBean)bean).dataPoints ?? new dataPointBean[0]);
                    return new responseBean { success = true };
                case "SaveClientBlob":
                    {
                        saveClientBlobRequestBean r = (saveClientBlobRequestBean)bean;
                        Blob old = blobs.FirstOrDefault(b => b.Owner == r.userId && b.Type == r.clientBlob.dataType && b.Name == r.clientBlob.name);
                        if (r.clientBlob.deleted)
                        {
                            if (old == null)
                                return Fail(new responseBean(), WebProxyErrorCode.UnexpectedException, "No such blob.");
                            blobs.Remove(old);
                        }
                        else if (old != null)
                        {
                            old.Version++;
                            old.Data = r.clientBlob.data ?? new byte[0];
                        }
                        else
                        {
                            blobs.Add(new Blob { Owner = r.userId, Type = r.clientBlob.dataType, Name = r.clientBlob.name, Version = 1, Data = r.clientBlob.data ?? new byte[0] });
                        }
                        return new responseBean { success = true };
                    }
                case "FindClientData":
                    {
                        findClientDataRequestBean r = (findClientDataRequestBean)bean;
                        return new findClientDataResponseBean
                        {
                            success = true,
                            clientData = blobs.Where(b => b.Owner == r.userId && b.Type == r.dataType && (r.name == null || b.Name == r.name))
                                .Select(b => new clientDataBean { name = b.Name, dataType = b.Type, versionNumber = b.Version }).ToArray()
                        };
                    }
                case "FindClientBlob":
                    {
                        findClientBlobRequestBean r = (findClientBlobRequestBean)bean;
                        Blob b = blobs.FirstOrDefault(x => x.Owner == r.userId && x.Type == r.blobType && x.Name == r.blobName);
                        return new findClientBlobResponseBean { success = true, clientBlob = b == null ? null : new clientBlobBean { name = b.Name, dataType = b.Type, versionNumber = b.Version, data = b.Data } };
                    }
                case "GetVoiceList":
                    {
                        string owner = ((voiceDataRequestBean)bean).userId;
                        return new voiceDataResponseBean { success = true, voices = blobs.Where(b => b.Owner == owner && b.Type == "Pronunciations").Select(b => b.Name).ToArray() };
                    }
            }
            throw new NotSupportedException("Operation " + op);
        }
    }
}
