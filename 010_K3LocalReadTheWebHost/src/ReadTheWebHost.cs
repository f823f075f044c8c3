/*
 * Runs as a browser native-messaging host that links a web extension to a local K3 desktop
 * process. Main reads length-prefixed JSON requests from standard input and answers API, method
 * and cancel queries itself. It forwards definition, speech and authentication requests over TCP
 * to K3's service port, each as UTF-8 text ended by an EOF terminator. K3 answers and raises
 * events by connecting back to a listener that a background thread runs on the host port; that
 * thread acknowledges each message, uses authentication events to pair with K3's process id, and
 * relays results to standard output. Both threads share the paired process, authentication flags,
 * credentials and failure counter, and one lock serializes their writes to standard output.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using K3LocalReadTheWebHost.Properties;
using Microsoft.Win32;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace K3LocalReadTheWebHost
{
    internal class ReadTheWebHost
    {
        #region properties

        /// <summary>
        /// Names of the two browser manifest files; -setRegistry patches both, and a launch
        /// argument that contains the second one is logged as that browser's launch.
        /// </summary>
        internal const string CHROME_READ_THE_WEB_JSON_FILE = "com.belvitra.k3000.readtheweb.chrome.json";
        internal const string FIREFOX_READ_THE_WEB_JSON_FILE = "com.belvitra.k3000.readtheweb.firefox.json";
        /// <summary>
        /// PrepareK3Message appends this to every message sent to K3, including each ACK; a message
        /// read from K3 ends when a received segment contains it.
        /// </summary>
        static private string _eofTerminator = "<EOF>";
        /// <summary>
        /// Reported to the extension by GetApiInfo as apiVersion.
        /// </summary>
        private const int _apiVersion = 2;
        /// <summary>
        /// Default port of K3's service, where requests are sent; Main replaces it with the
        /// K3ServicePort setting when that is above zero.
        /// </summary>
        static private int _k3AppServicePort = 11000;
        /// <summary>
        /// Default port this host listens on for K3 replies and events; Main replaces it with the
        /// K3RtwHostPort setting when that is above zero.
        /// </summary>
        static private int _k3RtwHostPort = 11100;
        static private string _hostName = "localhost";
        /// <summary>
        /// Tells the extension which credentials to collect; set by product detection or a debug
        /// setting, and reset to NONE at the end of RequestAuthentification and by authenticated
        /// credential updates.
        /// </summary>
        static private RtwAuthenticationMethod _authenticationMethod = RtwAuthenticationMethod.NONE;
        /// <summary>
        /// True when product detection finds a web-license edition; together with _isBrivodor being
        /// false it makes GetApiInfo report multi-language capability.
        /// </summary>
        static private Boolean _k3IsWebLicenseEdition = false;
        static private TcpListener _tcpListener = null;
        /// <summary>
        /// Cleared by Main at shutdown; the listener loop checks it before each accept.
        /// </summary>
        static private Boolean _runFlag;
        /// <summary>
        /// Set when K3 reports authenticated false, or when a launched K3 never pairs under a
        /// credential-based method; StartK3Process polls it and RequestAuthentification turns it
        /// into error 120.
        /// </summary>
        static private Boolean _userAuthReceivedFalse = false;
        static private Boolean _isBrivodor = false;
        /// <summary>
        /// The K3 process this host is paired with, taken from the process id K3 reports rather
        /// than from the process StartK3Process launches; while it is null, requests to K3 fail
        /// unless the caller skips that check.
        /// </summary>
        static private Process _k3Process = null;

        /// <summary>
        /// Last display name and license type received from K3, used to tell whether an
        /// authentication message changed anything.
        /// </summary>
        static private AuthorizedEntity _authCredentials = null;

        /// <summary>
        /// Upper bound handed to GeneratedChunkedResponse for each chunk written to standard
        /// output.
        /// </summary>
        static private Int32 _maxMessageToWebAppMessageSize = 1048500;
        static private readonly object _webAppOutputLock = new object();
        /// <summary>
        /// Read from settings in Main; it caps consecutive connection failures to K3 and the number
        /// of 2-second polls StartK3Process makes.
        /// </summary>
        static private Int32 _maxFailedConnections = 20;
        /// <summary>
        /// Counts consecutive failed connects to K3 and goes back to zero after a successful send;
        /// Main stops reading requests once it exceeds the maximum.
        /// </summary>
        static private Int32 _failedConnectionCount = 0;
        /// <summary>
        /// Largest length prefix accepted from the extension; a larger value ends the host.
        /// </summary>
        static private Int32 _maxIncomingWebAppMessageLength = Int32.MaxValue - 1;

        static private LogWriter.LogEventType _loggingLevel = LogWriter.LogEventType.OFF;
        /// <summary>
        /// Set when another process of the same name is running at start; the listener thread then
        /// exits at once, and each valid request other than GetApiInfo gets error 130.
        /// </summary>
        static private Boolean _dieMode = false;

        #endregion properties

        #region Console App Entry Point

        private static void Main(string[] args)
        {
            _runFlag = true;
            // If the setting does not parse, TryParse leaves the enum's zero value in the field,
            // not the OFF default.
            Enum.TryParse(Settings.Default.LoggingLevel.ToUpper(), out _loggingLevel);
            _maxFailedConnections = Settings.Default.MaximumFailedConnections;

            //     if service port has been set
            var svcPort = ApplicationSettingsHelper.K3ServicePort;
            // A setting of zero or below keeps the built-in default port.
            if (svcPort > 0)
            {
                _k3AppServicePort = svcPort;
            }
            //     if RTWh port has been set
            var rtwPort = ApplicationSettingsHelper.K3RtwHostPort;
            if (rtwPort > 0)
            {
                _k3RtwHostPort = rtwPort;
            }

            Log(LogWriter.LogEventType.INFO, "Starting");
      
            Log(LogWriter.LogEventType.DEBUG, string.Format("K3AppServicePort = {0}, K3RtwHostPort = {1}", _k3AppServicePort, _k3RtwHostPort));

            // The install and uninstall switches do their work here and end the process without
            // starting the host.
            if (ProcessArguments(args))
            {
                return;
            }

            // The check runs before the listener starts, so a duplicate host never binds the port,
            // yet it keeps serving requests so it can report the problem to the extension.
            var isAdditional = CheckForAdditionalRunningInstance();
            if (isAdditional)
            {
                Log(LogWriter.LogEventType.ERROR, "There is at least one additional local RTW host running - sending a error message to RTWx and exiting.");
                _dieMode = true;
            }
            

            var data = new ConnectData() { HostName = _hostName, Port = _k3RtwHostPort };
            // Background thread, so a listener blocked in accept does not keep the process alive
            // after Main returns.
            var listenerThread = new Thread(new ParameterizedThreadStart(IncomingK3MessageHandler)) {IsBackground = true};
            listenerThread.Start(data);

            //     set license and authentication type else
            //     we lose the license state on rtw restart
            InitializeAuthenticationMethodAndK3Edition();
            ReadTheWebMessage incoming;
            // The loop ends when ReadMessageFromWebApp returns null (an oversized prefix or a
            // message without an action) or when connection failures pass the maximum.
            while ((incoming = ReadMessageFromWebApp()) != null)
            {
                //
                //     Process Read The Web messages from the browser
                //
                ProcessMessage(incoming);

                if (_failedConnectionCount > _maxFailedConnections)
                {
                    Log(LogWriter.LogEventType.ERROR, "The number of failed connections have exceeded the maximum allowed - terminating.");
                    break;
                }

                
            }

            // Shutdown order: stop the listener loop, unblock its pending accept by stopping the
            // TCP listener, then kill a paired K3 that is still running.
            _runFlag = false;
            if (_tcpListener != null)
            {
                _tcpListener.Stop();
            }
            if (_k3Process != null && !_k3Process.HasExited)
            {
                _k3Process.Kill();
            }

            Log(LogWriter.LogEventType.INFO, "Terminating");
        }

        //     
        //     Described at 
        //     https://developer.chrome.com/extensions/nativeMessaging#native-messaging-host-protocol
        //
        private static void ProcessMessage(ReadTheWebMessage msg)
        {
            // Dispatch happens only for messages that validate; whatever error ends up on the
            // message is returned below.
            if (msg.ValidateMessage())
            {
                Log(LogWriter.LogEventType.VERBOSE, "Request From RTW Extension Received : {0}", GetMessageActionAndId(msg));
                Log(LogWriter.LogEventType.DEBUG, "Message : {0}", msg.ToLogString());
                
                // GetApiInfo is exempt, so a duplicate host still returns API info.
                if (_dieMode && msg.messageAction != MessageAction.GetApiInfo)
                {
                    msg.SetError(130, "A copy of RTWh was found running during start up - only one RTW browser at a time is allowed.");
                }
                else
                {
                    switch (msg.messageAction)
                    {
                        case MessageAction.Authenticate:
                            RequestAuthentification(msg);
                            break;
                        case MessageAction.GetAuthenticationMethod:
                            GetAuthenticationMethod(msg);
                            break;
                        case MessageAction.GetApiInfo:
                            GetApiInfo(msg);
                            break;
                        case MessageAction.Cancel:
                            DoCancelRequest(msg);
                            break;
                        case MessageAction.GetDefinition:
                            RequestDefinition(msg);
                            break;
                        case MessageAction.GetSpeech:
                            RequestSpeech(msg);
                            break;
                    }
                }
            }

            // Requests forwarded to K3 get their success reply later from the listener thread, so
            // this path sends them back only when they failed; local actions already replied in
            // their handlers.
            if (msg.HasError)
            {
                SendMessageToWebApp(msg);
            }
        }

        private static void GetApiInfo(ReadTheWebMessage msg)
        {
            // Multi-language support needs the web-license edition and _isBrivodor false.
            Boolean isMultiLanguageCapable = _k3IsWebLicenseEdition && !_isBrivodor;

            msg.SetData(new
            {
                apiVersion = _apiVersion,
                isMultiLanguageCapable
            });

            SendMessageToWebApp(msg);
        }

        private static void GetAuthenticationMethod(ReadTheWebMessage msg)
        {
            // Sends the current method's enum name, so it reflects any reset to NONE made after an
            // authentication.
            msg.SetData(new
            {
                authMethod = _authenticationMethod.ToString()
            });

            SendMessageToWebApp(msg);
        }

        private static void DoCancelRequest(ReadTheWebMessage msg)
        {
            // Cancel is answered locally with k3Cancelled true; nothing is sent to K3.
            msg.SetData(new
            {
                k3Cancelled = true
            });

            SendMessageToWebApp(msg);
        }

        //
        //     Either Validates Current Authorization
        //         or Starts a Download/Start K3 Else 
        //
        private static void RequestAuthentification(ReadTheWebMessage msg)
        {
            // While nothing is paired the first attempt skips the paired-process check, so it can
            // reach a K3 that is already listening; a failed connect then yields error 100.
            SendMessageToK3(msg, _hostName, _k3AppServicePort, _k3Process == null);
            if (msg.HasError && msg.ErrorCode == 100)
            {
                // Launching K3 blocks this thread while the listener thread pairs with it or
                // records a rejected login.
                StartK3Process(msg);
                
                // A rejected login fails the request with 120 and returns before the
                // authentication method is reset below.
                if (_userAuthReceivedFalse)
                {
                    msg.SetError(120, "Username or password incorrect");
                    return;
                }
                else
                {
                    // The request is retried with the error cleared; this time the paired-process
                    // check applies, so if pairing did not happen the message fails with 110.
                    msg.SetError(0, string.Empty);
                    SendMessageToK3(msg, _hostName, _k3AppServicePort);
                }
            }

            //
            //     End Run Cycle
            //
            _authenticationMethod = RtwAuthenticationMethod.NONE;
        }

        private static void RequestSpeech(ReadTheWebMessage msg)
        {
            Log(LogWriter.LogEventType.DEBUG, "Request Speech : {0}", msg.GetRequestDataField("text").ToString());
            // Speech and definition requests are forwarded as they are; K3's answer comes back
            // through the listener thread.
            SendMessageToK3(msg, _hostName, _k3AppServicePort);
        }


        private static void RequestDefinition(ReadTheWebMessage msg)
        {
            SendMessageToK3(msg, _hostName, _k3AppServicePort);
        }

        #endregion console app entry point

        #region RTh Message Reponse And Response

        private static ReadTheWebMessage ReadMessageFromWebApp()
        {
            var stdin = Console.OpenStandardInput();
            var length = 0;

            var lengthBytes = new byte[4];
            // The prefix is four bytes in machine byte order, little-endian on Windows; for
            // example bytes 2C 01 00 00 announce a 300-byte body.
            stdin.Read(lengthBytes, 0, 4);
            length = BitConverter.ToInt32(lengthBytes, 0);

            if (length > _maxIncomingWebAppMessageLength)
            {
                Log(LogWriter.LogEventType.ERROR, 
                    "Invalid message received from web app - message length preable is either less than one or greater than {0} - terminating host.",
                    _maxIncomingWebAppMessageLength);
                return null;
            }

            // ReadBytes waits for the whole body and returns fewer bytes only when the stream
            // ends.
            var buffer = new BinaryReader(stdin).ReadBytes(length);

            var msg = new ReadTheWebMessage(Encoding.UTF8.GetString(buffer));
            // A message with an empty action is treated like end of input, which stops Main's
            // loop.
            return string.IsNullOrEmpty(msg.action) ? null : msg;
        }

        private static void SendMessageToWebApp(ReadTheWebMessage msg)
        {
            // Authentication-change events are consumed by the listener for pairing and are never
            // relayed to the extension.
            if (msg.messageEvent == MessageEvent.AuthChanged)
            {
                return;
            }

            Log(LogWriter.LogEventType.VERBOSE, "Sending Message To RTW Extension : {0}", GetMessageActionAndId(msg));
            msg.CleanMessageForWebExtensionResponse();
            Log(LogWriter.LogEventType.DEBUG, "Message : {0}", msg.ToLogString());

            // A response larger than the cap is split into several JSON objects, each framed and
            // written separately.
            var chunks = msg.GeneratedChunkedResponse(_maxMessageToWebAppMessageSize);
            Log(LogWriter.LogEventType.DEBUG, "There were {0} Chunked Responses Generated.", chunks.Count);
            // The main thread and the listener thread both answer the web app; one message's chunks
            // are written whole before the other thread writes.
            lock (_webAppOutputLock)
            foreach (var jsonObject in chunks)
            {
                var str = Encoding.UTF8.GetBytes(jsonObject.ToString(Formatting.None));
                var stdout = Console.OpenStandardOutput();
                var buffer = new byte[4];
                // The length goes out little-endian byte by byte, matching how
                // ReadMessageFromWebApp decodes the browser's prefix; a 300-byte chunk is prefixed
                // 2C 01 00 00.
                buffer[0] = (byte) (str.Length & 0xFF);
                buffer[1] = (byte) ((str.Length >> 8) & 0xFF);
                buffer[2] = (byte) ((str.Length >> 16) & 0xFF);
                buffer[3] = (byte) ((str.Length >> 24) & 0xFF);
                stdout.WriteByte(buffer[0]);
                stdout.WriteByte(buffer[1]);
                stdout.WriteByte(buffer[2]);
                stdout.WriteByte(buffer[3]);
                stdout.Write(str, 0, str.Length);
                // Flushing each chunk sends it to the browser without waiting for more output.
                stdout.Flush();
            }
        }

        #endregion RTh Message Reponse And Response

        #region Welnemex 3000 Process Control

        private static string GetK3InstalledLocation()
        {
            var location = string.Empty;

            // Both registry views of the local machine are searched, the 32-bit view first.
            var hives = new List<RegistryKey>(2);
            var welnemex3000KeyHive32 = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32);
            if (welnemex3000KeyHive32 != null)
            {
                hives.Add(welnemex3000KeyHive32);
            }
            var welnemex3000KeyHive64 = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64);
            
            if (welnemex3000KeyHive64 != null)
            {
                hives.Add(welnemex3000KeyHive64);
            }

            RegistryKey key = null;
            foreach (var hive in hives)
            {
                // The App Paths entry's default value is the full executable path, so only its
                // directory is kept.
                key = hive.OpenSubKey("SOFTWARE\\Microsoft\\Windows\\CurrentVersion\\App Paths\\Welnemex 3000.exe");
                if (key != null)
                {
                    location = key.GetValue("", string.Empty).ToString();
                    if (!string.IsNullOrEmpty(location))
                    {
                        location = Path.GetDirectoryName(location);
                        break;
                    }
                }
            }

            if (string.IsNullOrEmpty(location))
            {
                // Fallback: a vendor key whose ProgramPath value is used as the directory as it
                // stands.
                foreach (var hive in hives)
                {
                    key = hive.OpenSubKey("Software\\DALNELIO\\Welnemex 3000\\Installed");
                    if (key != null)
                    {
                        location = key.GetValue("ProgramPath", string.Empty).ToString();
                    }

                    if (!string.IsNullOrEmpty(location))
                    {
                        break;
                    }
                }
            }

            // An empty result is logged and still returned; callers decide what to do with it.
            if (string.IsNullOrEmpty(location))
            {
                Log(LogWriter.LogEventType.ERROR, "The K3000 installed path can not be found in the registry!");
            }

            //     just check the condition rather than calling the 
            //     debug flag since we already have the data
            if (! string.IsNullOrEmpty(ApplicationSettingsHelper.DebugK3Location))
            {
                // The DebugK3Location setting overrides whatever the registry gave, even an empty
                // result.
                location = ApplicationSettingsHelper.DebugK3Location;
            }

            foreach (var hive in hives)
            {
                hive.Close();
            }

            return location;
        }

        private static void StartK3Process(ReadTheWebMessage msg)
        {
            if (msg == null)
            {
                throw new ArgumentException("StartK3Process called with a null message.");
            }

            // Does nothing while a paired K3 is alive.
            if (_k3Process == null || _k3Process.HasExited)
            {
                if (msg.messageAction != MessageAction.Authenticate)
                {
                    Log(LogWriter.LogEventType.ERROR, "StartK3Process called with an invalid message action {0}", GetMessageActionAndId(msg));
                    return;
                }
                // Reset before launch so a rejection left from an earlier attempt does not end the
                // wait below.
                _userAuthReceivedFalse = false;

                var userName = string.Empty;
                var password = string.Empty;
                // The password is read only when a username field is present.
                if (msg.GetRequestDataField("username") != null)
                {
                    userName = msg.GetRequestDataField("username").ToString();
                    password = msg.GetRequestDataField("password").ToString();
                }

                var maximumRetries = _authenticationMethod == RtwAuthenticationMethod.NONE
                    ? _maxFailedConnections
                    : _maxFailedConnections;

                var k3Process = new Process();
                string k3Location = GetK3InstalledLocation();
                if (string.IsNullOrEmpty(k3Location))
                {
                    throw new InvalidOperationException("A local installation of Welnemex 3000 can not be found.");
                }

                k3Location = Path.Combine(k3Location, "welnemex 3000.exe");
                // The simulator setting replaces the installed executable with one found by the
                // shell's normal lookup.
                if (ApplicationSettingsHelper.UseK3Simulator)
                {
                    k3Location = "K3000SimulatorForRtw.exe";
                }

                Log(LogWriter.LogEventType.INFO, "Starting K3000 from {0}", k3Location);
                Log(LogWriter.LogEventType.DEBUG, "User {0}", userName);
                k3Process.StartInfo.FileName = k3Location;
                // Example: user bob with no password gives -localreadtheweb -user "bob";
                // QuoteArgument escapes embedded quotes and backslashes.
                k3Process.StartInfo.Arguments = 
                    String.Format(
                        "-localreadtheweb{0}{1}", 
                        String.IsNullOrEmpty(userName) ? string.Empty : string.Format(" -user {0}", QuoteArgument(userName)),
                        String.IsNullOrEmpty(password) ? string.Empty : string.Format(" -pwd {0}", QuoteArgument(password)));
                k3Process.StartInfo.UseShellExecute = true;
                k3Process.Start();
                // Polls every two seconds, up to maximumRetries times, for the listener thread to
                // pair with K3 or record a rejected login; 20 retries allow about 40 seconds.
                int waitCounter = 0;
                while (waitCounter < maximumRetries)
                {
                    waitCounter++;
                    Thread.Sleep(2000);
                    if (_userAuthReceivedFalse)
                    {    
                        return;
                    }
                    if (_k3Process != null)
                    {
                        Log(LogWriter.LogEventType.VERBOSE, "K3 found running after {0} tries.", waitCounter);
                        break;
                    }
                }
                // A K3 that never paired counts as a failed login only under a credential-based
                // method; with NONE the caller's retry fails with 110 instead.
                if (_k3Process == null)
                {
                    Log(LogWriter.LogEventType.ERROR, "K3 NOT found running after {0} tries!", waitCounter);
                    if (_authenticationMethod != RtwAuthenticationMethod.NONE)
                    {
                        _userAuthReceivedFalse = true;
                        Log(LogWriter.LogEventType.ERROR, "K3 Failed to start - username or password could be invalid.");
                    }
                }
            }
        }

        /// <summary>
        /// Wraps the value in double quotes, escaping each quote and doubling the backslashes that
        /// come before a quote or the closing quote, so the standard Windows argument parser reads
        /// back the original text. Example: a\"b becomes "a\\\"b", and C:\dir\ becomes "C:\dir\\".
        /// </summary>
        private static string QuoteArgument(string value)
        {
            var quoted = new StringBuilder("\"");
            var backslashes = 0;
            foreach (var c in value)
            {
                if (c == '\\')
                {
                    // Backslashes are held back because how many to write depends on whether a
                    // quote follows.
                    backslashes++;
                    continue;
                }
                if (c == '"')
                {
                    quoted.Append('\\', backslashes * 2 + 1);
                }
                else
                {
                    quoted.Append('\\', backslashes);
                }
                quoted.Append(c);
                backslashes = 0;
            }
            quoted.Append('\\', backslashes * 2);
            quoted.Append('"');
            return quoted.ToString();
        }

        private static Boolean TestForRunningK3Process(ReadTheWebMessage msg)
        {
            Log(LogWriter.LogEventType.INFO, "Testing for currently running K3 process.");

            if (msg == null)
            {
                throw new ArgumentException("The supplied message cannot be null.", "msg");
            }

            // Only AuthChanged events carry an authenticated flag; other messages count as
            // authenticated.
            var authenticated = 
                msg.messageEvent == MessageEvent.AuthChanged
                    ? Convert.ToBoolean(msg.GetRequestDataField("authenticated"))
                    : true;
            _userAuthReceivedFalse = ! authenticated;
            // -100 marks a de-authentication; any other id below one is rejected.
            var processId = 
                authenticated
                    ? Convert.ToInt32(msg.GetRequestDataField("processId"))
                    : -100;
            if (processId <= 0 && processId != -100)
            {
                throw new ArgumentException("The supplied new process id is invalid.");
            }

            // -1 stands for nothing paired, so a new id or the -100 marker replaces the current
            // pairing: a live old process is killed, and the new id is paired only when
            // authenticated.
            if ((_k3Process != null ? _k3Process.Id : -1) != processId)
            {
                if (_k3Process != null && !_k3Process.HasExited)
                {
                    _k3Process.Kill();
                }
                _k3Process = null;
                if (authenticated)
                {
                    Log(LogWriter.LogEventType.VERBOSE, "Pairing with currently running K3 process : processId = {0}.", processId);
                    _k3Process = Process.GetProcessById(processId);
                }

            }

            // The result says whether the credentials changed, which decides in the listener
            // whether the event goes on.
            return UpdateAuthorizationCredentials(msg);
        }

        #endregion Welnemex 3000 Process Control

        #region API Host-Local K3 Message Commuicaction
        //
        //     K3 talks theough sockets . . .
        // 
        private static byte[] PrepareK3Message(string message)
        {
            if (string.IsNullOrEmpty(message))
            {
                // Null becomes empty, so the result holds at least the terminator bytes.
                message = string.Empty;
            }

            return Encoding.UTF8.GetBytes(message + _eofTerminator);
        }

        private static string TranslateK3Message(byte[] bytes, Int32 byteCount, Decoder decoder)
        {
            if (bytes.Count() == 0)
            {
                return string.Empty;
            }

            //If the message contains Unicode, the byte count will be different to the string length (because one character can comprise multiple bytes).
            //To ensure consistent behaviour, don't base logic on a string length, use the byteCount instead.
            //The message's decoder keeps the bytes of a character split between two receives for the next one.
            var chars = new char[decoder.GetCharCount(bytes, 0, byteCount)];
            string str = new string(chars, 0, decoder.GetChars(bytes, 0, byteCount, chars, 0));

            Log(LogWriter.LogEventType.DEBUG, "Translate message has {0} byte count", byteCount);
            if (string.IsNullOrEmpty(str))
            {
                str = string.Empty;
            }
            return str;
        }

        private static string ProcessIncomingK3Message(Socket sender)
        {
            var messageSpans = new List<string>();
            //     At least one RTW->K3 message was being 
            //     truncated since the TCP/IP packet is
            //     a few bytes larger than the buffer receiving
            //     the message.
            var bytes = new byte[sender.ReceiveBufferSize + 2];
            var theMessage = String.Empty;
            var decoder = Encoding.UTF8.GetDecoder();
            Int32 indexOfTerminator;
            try
            {
                // Receive blocks until data arrives; a count of zero means K3 closed its side,
                // which also ends the message.
                var byteCount = sender.Receive(bytes);
                
                while (byteCount > 0)
                {
                    Log(LogWriter.LogEventType.DEBUG, "Received {0} bytes of incoming K3 message.", byteCount);

                    if (ProcessIncomingK3MessageSegment(bytes, byteCount, messageSpans, decoder))
                    {
                        break;
                    }
                    Array.Clear(bytes, 0, bytes.Length);
                    byteCount = sender.Receive(bytes);
                }
            }
            catch (SocketException se)
            {
                Log(LogWriter.LogEventType.EXCEPTION, "ProcessIncomingK3Message SocketException ({0}): {1}", se.SocketErrorCode, se.Message);
            }

            theMessage = String.Join(String.Empty, messageSpans);
            // Segments are stripped one at a time, so this second search catches a terminator that
            // arrived split across two receives, e.g. "<EO" then "F>".
            indexOfTerminator = theMessage.IndexOf(_eofTerminator);
            if (indexOfTerminator > 1)
            {
                theMessage = theMessage.Remove(indexOfTerminator);
            }

            return theMessage;
        }

        private static bool ProcessIncomingK3MessageSegment(byte[] bytes, Int32 byteCount, IList<string> data, Decoder decoder)
        {
            if (data == null)
            {
                throw new ArgumentException("A string list is required to process incoming message segments.", "data");
            }

            var messageSpan = TranslateK3Message(bytes, byteCount, decoder);
            Log(LogWriter.LogEventType.DEBUG, "SEG: '{0}'", messageSpan);
            // A terminator found after the start of the segment ends the message: the text from it
            // onward is dropped, and true stops the receive loop.
            var indexOfTerminator = messageSpan.IndexOf(_eofTerminator);
            if (indexOfTerminator >  0)
            {
                messageSpan = messageSpan.Remove(indexOfTerminator);
            }

            // The segment is kept even when it is empty after stripping.
            data.Add(messageSpan);
            return indexOfTerminator > 0;
        }

        /// <summary>
        /// Turns the transport result into message errors: a NOK3 result (no connection) gives 100,
        /// an ERROR: result gives 110 with the reason appended, and OK leaves the message as it is.
        /// K3's reply is not read here.
        /// </summary>
        private static void SendMessageToK3(ReadTheWebMessage msg, string host, Int32 port, Boolean ignoreExistingK3Check = false)
        {
            if (msg == null)
            {
                throw new ArgumentException("The message can not be null.", "msg");
            }

            Log(LogWriter.LogEventType.VERBOSE, "Sending Message To K3 : {0}", GetMessageActionAndId(msg));
            var response = SendMessageToK3(msg.ToString(), host, port, ignoreExistingK3Check);
            if (response.StartsWith("NOK3"))
            {
                msg.SetError(100, "No K3 ready for connection.");
            }
            if (response.StartsWith("ERROR:"))
            {
                var error = string.Format("No response from K3000 for request '{0}'{1}", msg.action, response.Replace("ERROR:", " : "));
                // When the check is skipped, failures are expected probes and are not logged as
                // errors.
                if (! ignoreExistingK3Check)
                {
                    Log(LogWriter.LogEventType.ERROR, error);
                }
                msg.SetError(110, error);
            }
        }

        private static string SendMessageToK3(string message, string host, Int32 port, Boolean ignoreExistingK3Check = false)
        {
            if (string.IsNullOrEmpty(message))
            {
                throw new ArgumentException("The message string can not be null or empty.", "message");
            }

            // Without a paired K3 the request fails early, unless the caller skips this check as
            // RequestAuthentification's first probe does.
            if (_k3Process == null && !ignoreExistingK3Check)
            {
                Log(LogWriter.LogEventType.ERROR, "DoSyncRequest called before K3 is active.");
                return "ERROR:Welnemex 3000 is not currently available.";
            }

            // Uses the first resolved address; a new socket is made for each request and closed in
            // the finally block.
            var hostAddress = Dns.GetHostAddresses(host)[0];
            var localEndpoint = new IPEndPoint(hostAddress, port);
            var sender = new Socket(hostAddress.AddressFamily, SocketType.Stream, ProtocolType.Tcp);
            var response = "OK";

            Log(LogWriter.LogEventType.DEBUG, "Message :  {0}", message);
            var bytesToSendToK3 = PrepareK3Message(message);
            var byteCount = bytesToSendToK3.Length;
            try
            {
                // Connect and send repeat until all bytes are sent; Shutdown(Send) tells K3 the
                // request is complete.
                while (byteCount > 0)
                {
                    try
                    {
                        //     See if there is a K3 to accept the connection
                        Log(LogWriter.LogEventType.DEBUG, "Connecting to K3:{0}", port);
                        sender.Connect(localEndpoint);
                        byteCount -= sender.Send(bytesToSendToK3);
                        sender.Shutdown(SocketShutdown.Send);
                        _failedConnectionCount = 0;
                    }
                    catch (SocketException se)
                    {
                        response = "NOK3: No connection to K3";
                        // Skipping the check ends the attempt at the first failure and leaves the
                        // failure counter untouched; otherwise the counter is compared and then
                        // incremented.
                        if (ignoreExistingK3Check || _failedConnectionCount++ > _maxFailedConnections)
                        {
                            break;
                        }
                        Log(LogWriter.LogEventType.EXCEPTION, "SendMessageToK3 - Socket Exception ({0}) : {1}", se.SocketErrorCode, se.Message);
                        if (
                            se.SocketErrorCode == SocketError.WouldBlock ||
                            se.SocketErrorCode == SocketError.IOPending ||
                            se.SocketErrorCode == SocketError.NoBufferSpaceAvailable)
                        {
                            // Only these transient errors are retried, with a delay of one second
                            // per counted failure, so the third failure waits 3 seconds; any other
                            // socket error ends the attempt.
                            Thread.Sleep(1000*_failedConnectionCount);
                            Thread.Yield();
                        }
                        else
                        {
                            break;
                        }
                    }
                    catch (IOException ioe)
                    {
                        // I/O errors are logged, except while probing, and the loop tries again.
                        if (!ignoreExistingK3Check)
                        {
                            Log(LogWriter.LogEventType.EXCEPTION, ioe.Message);
                        }
                    }
                }
            }
            finally
            {
                sender.Close();
            }

            return response;
        }



        private static void IncomingK3MessageHandler(object connectionData)
        {
            if (_dieMode)
            {
                return;
            }

            Log(LogWriter.LogEventType.VERBOSE, "IncomingRequestHandler started.");
            var config = connectionData as ConnectData;
            if (config == null)
            {
                throw new ArgumentException("The connection data object provided is the wrong type.", "connectionData");
            }

            // Binds to the first address the host name resolves to, on the host port.
            var localEndpoint = new IPEndPoint(Dns.GetHostAddresses(config.HostName)[0], config.Port);

            try
            {
                _tcpListener = new TcpListener(localEndpoint);
                _tcpListener.Start();
               
                while (_runFlag)
                {
                    // Each connection carries one message; K3 opens a fresh connection for each
                    // reply or event.
                    var client = _tcpListener.AcceptTcpClient();
                    //     This makes a 'new'/local socket
                    var message = ProcessIncomingK3Message(client.Client);
                    var incomingMessage = new ReadTheWebMessage(message);
                    Log(LogWriter.LogEventType.VERBOSE, "K3 Response Received : {0}", GetMessageActionAndId(incomingMessage));
                    Log(LogWriter.LogEventType.DEBUG, "Message : " + incomingMessage.ToLogString());
                    
                    // Validation runs only on supported events that carry no error; its errors are
                    // logged, but the message is still acknowledged and passed on.
                    if (!incomingMessage.HasError && incomingMessage.messageEvent != MessageEvent.Unsupported)
                    {
                        incomingMessage.ValidateMessage();
                        if (incomingMessage.HasError)
                        {
                            Log(LogWriter.LogEventType.ERROR, "Invalid event message received ({0}): {1}", incomingMessage.ErrorCode, incomingMessage.ErrorMessage);
                        }
                    }

                    // Each message is acknowledged with ACK plus the terminator before the
                    // connection closes.
                    client.Client.Send(PrepareK3Message("ACK"));
                    //     Close K3 Connection
                    client.Close();

                    //     Check authorization
                    if (incomingMessage.messageEvent != MessageEvent.AuthChanged
                        || TestForRunningK3Process(incomingMessage))
                    {
                        // An Authenticate reply pairs with K3 when nothing is paired yet;
                        // otherwise it only refreshes the stored credentials.
                        if (incomingMessage.messageAction == MessageAction.Authenticate)
                        {
                            if (_k3Process == null)
                            {
                                TestForRunningK3Process(incomingMessage);
                            }
                            else
                            {
                                UpdateAuthorizationCredentials(incomingMessage);
                            }
                        }

                        //     Send Response OR Notification To WebApp
                        SendMessageToWebApp(incomingMessage);
                    }
                }
            }
            catch (SocketException se)
            {
                Log(LogWriter.LogEventType.EXCEPTION, "IncomingK3MessageHandler - Socket Exception ({0}: {1}", se.SocketErrorCode, se.Message);
            }
            catch (IOException ioe)
            {
                Log(LogWriter.LogEventType.EXCEPTION, ioe.Message);
            }
            finally
            {
                // Also runs when Main's Stop makes the pending accept throw.
                _tcpListener.Stop();
            }
        }

        //
        //     returns Boolean     true/ k3 request resetart
        //                         false/ no-op cycle
        //
        private static Boolean UpdateAuthorizationCredentials(ReadTheWebMessage msg)
        {
            if (msg == null)
            {
                throw new ArgumentException("The supplied message cannot be null.", "msg");
            }

             var authenticated = 
                msg.messageEvent == MessageEvent.AuthChanged
                    ? Convert.ToBoolean(msg.GetRequestDataField("authenticated"))
                    : true;
            Log(LogWriter.LogEventType.DEBUG, 
                "UpdateAuthorizationCredentials: authorized flag returned {0}", 
                authenticated);
            
            //     Only update
            if (!authenticated)
            {
                // A de-authentication drops the stored credentials, redoes product detection and
                // reports a change.
                _authCredentials = null;
                InitializeAuthenticationMethodAndK3Edition();
                return true;
            }

            //    RTW message meta data
            var acq = new AuthorizedEntity()
                          {
                              displayName = msg.GetRequestDataField("displayName").ToString(),
                              licenseType = msg.GetRequestDataField("licenseType").ToString()
                          };

            // A successful login sets the method to NONE, which GetAuthenticationMethod then
            // reports.
            _authenticationMethod = RtwAuthenticationMethod.NONE;

            Log(LogWriter.LogEventType.DEBUG, "Authorization data received: displayName '{0}' - licenseType '{1}'",
                acq.displayName, acq.licenseType);
            // On the first call the stored entity is the new one, so the comparison below returns
            // false.
            if (_authCredentials == null)
            {
                //     Set the first time
                _authCredentials = acq;
            }

            //     no new values received
            if (acq.Equals(_authCredentials))
            {
                return false;
            }
            
            //     persist current authorization
            _authCredentials = acq;
            
            return true;
        }

        private static String GetMessageActionAndId(ReadTheWebMessage msg)
        {
            if (msg == null)
            {
                return "Supplied Message Is Null";
            }

            // For events, whose action is Unsupported, the event id is shown in both places.
            var actual = msg.messageAction != MessageAction.Unsupported ? msg.action : msg.eventId;
            var messageId = msg.messageAction != MessageAction.Unsupported ? msg.messageId : msg.eventId;

            return String.Format("{0} - {1}", actual, messageId);
        }

        private static void InitializeAuthenticationMethodAndK3Edition()
        {
            _authenticationMethod = RtwAuthenticationMethod.NONE;
            // A DebugAuthenticationMethod setting, matched without regard to case, wins and skips
            // product detection, leaving the edition flags as they were; an unparsable value
            // leaves NONE.
            var forcedAuthentication = ApplicationSettingsHelper.DebugAuthenticationMethod;
            if (!string.IsNullOrEmpty(forcedAuthentication))
            {
                RtwAuthenticationMethod result;
                if (Enum.TryParse(forcedAuthentication, true, out result))
                {
                    _authenticationMethod = result;
                }

                return;
            }

            var identifier = new ProductIdentifier();
            _k3IsWebLicenseEdition = identifier.TestForWebLicenseProduct();
            _isBrivodor = identifier.TestForBrivodorInstallation();
            if (_isBrivodor)
            {
                Log(LogWriter.LogEventType.VERBOSE, "Brivodor installation detected.");
            };


            // Web-license takes precedence; a multi-user standalone or network license needs only
            // a username; anything else needs no credentials.
            if (_k3IsWebLicenseEdition)
            {
                _authenticationMethod = RtwAuthenticationMethod.USERNAME_AND_PASSWORD;
            }
            else if (identifier.TestForStandAloneProductWithMultipleUsers() || identifier.TestForNetLicenseProduct())
            {
                _authenticationMethod = RtwAuthenticationMethod.USERNAME;
            }
            identifier = null;
        }

        private static Boolean ProcessArguments(string[] args)
        {
            // -setRegistry and -removeRegistry make the process a one-shot installer, and true
            // tells Main to exit.
            if (args.Contains("-setRegistry"))
            {
                Log(LogWriter.LogEventType.INFO, "Setting registry values for local Read The Web.");
                var pathForRegistry = String.Empty;
                // With exactly two arguments the second is the path; otherwise the readtheweb
                // folder under the K3 install directory is used.
                if (args.Length != 2)
                {
                    pathForRegistry = Path.Combine(GetK3InstalledLocation(), "readtheweb");
                }
                else
                {
                    pathForRegistry = args[1];
                }

                string error = RegistrySettingsHelper.AddReadTheWebRegistryKeys(pathForRegistry, null);
                var changeJsonFileProblem = false;
                // Each later step runs only when the one before it succeeded: registry keys, then
                // the first manifest, then the second.
                if (! string.IsNullOrEmpty(error))
                {
                    Log(LogWriter.LogEventType.ERROR, error);
                    changeJsonFileProblem = true;
                }
                
                if (! changeJsonFileProblem)
                {
                    changeJsonFileProblem = 
                        UpdatePathInLocalReadTheWebJsonFile(
                            pathForRegistry, 
                            Path.Combine(pathForRegistry, CHROME_READ_THE_WEB_JSON_FILE));
                }
                if (!changeJsonFileProblem)
                {
                    changeJsonFileProblem =
                        UpdatePathInLocalReadTheWebJsonFile(
                            pathForRegistry,
                            Path.Combine(pathForRegistry, FIREFOX_READ_THE_WEB_JSON_FILE));
                }

                return true;
            }

            if (args.Contains("-removeRegistry"))
            {
                Log(LogWriter.LogEventType.INFO, "Removing registry values for local Read The Web");
                var error = RegistrySettingsHelper.RemoveReadTheWebRegistryKeys(null);
                if (!string.IsNullOrEmpty(error))
                {
                    Log(LogWriter.LogEventType.ERROR, error);
                }

                return true;
            }

            // Arguments from a browser launch are only logged and do not change behaviour.
            if (args.Length > 0)
            {
                if (args.Length == 2 && args[0].StartsWith("chrome-extension:"))
                {
                    Log(LogWriter.LogEventType.INFO, "Invoked by {0}", args[0]);
                }
                else if (args[0].Contains(FIREFOX_READ_THE_WEB_JSON_FILE))
                {
                    Log(LogWriter.LogEventType.INFO, "Invoked by Firefox: arg0 {0}", args[0]);
                }
                else
                {
                    Log(LogWriter.LogEventType.ERROR, "Unknown argument supplied : {0}", args[0]);
                }
            }

            return false;
        }

        /// <summary>
        /// Returns true on any problem and false on success.
        /// </summary>
        private static bool UpdatePathInLocalReadTheWebJsonFile(string rtwPath, string jsonFile)
        {
            if (String.IsNullOrEmpty(rtwPath) || String.IsNullOrEmpty(jsonFile))
            {
                Log(LogWriter.LogEventType.ERROR, 
                    "UpdatePathInLocalReadTheWebJsonFile called with empty path or filename - path {0} : filename {1}", 
                    rtwPath == null ? string.Empty : rtwPath, jsonFile == null ? string.Empty : jsonFile);
                return true;
            }
            if (! File.Exists(jsonFile))
            {
                Log(LogWriter.LogEventType.ERROR, "The specified json file {0} does not exist!", jsonFile);
                return true;
            }

            try
            {
                // A trailing separator is added and backslashes are doubled for JSON escaping:
                // D:\RTW becomes D:\\RTW\\.
                string filepath = rtwPath + "\\";
                filepath = filepath.Replace("\\", "\\\\");
                Log(LogWriter.LogEventType.INFO, "Updating json file {0} with path {1}", jsonFile, filepath);
                string contents = File.ReadAllText(jsonFile);
                // Replaces a fixed path literal in the manifest with the install path; a manifest
                // without that literal is written back unchanged.
                contents = contents.Replace(
                    @"C:\\Development\\Products\\K3LocalReadTheWebHost\\K3LocalReadTheWebHost\\bin\\",
                    filepath);
                File.WriteAllText(jsonFile, contents);
            }
            catch (Exception e)
            {
                Log(LogWriter.LogEventType.EXCEPTION, "Failed to update the RTW JSON file {0} Exception message: {1}", jsonFile, e.Message);
                return true;
            }

            return false;
        }

        //     false/ only one process running
        //     true/ more than one process found with RTWh name
        private static Boolean CheckForAdditionalRunningInstance()
        {
            var theProcess = Process.GetCurrentProcess().ProcessName;
            // The current process counts itself, so a count other than one means another process
            // of the same name is running.
            return Process.GetProcessesByName(theProcess).Count() != 1;
        }


        private static void Log(LogWriter.LogEventType eventType, string format, params object[] list)
        {
            // Events that sort below the configured level in the enum's order are dropped.
            if (eventType < _loggingLevel)
            {
                return;
            }

            _logWriter.WriteToLog(eventType, format, list);
        }

        private static LogWriter _logWriter = LogWriter.Instance;

        #endregion

    }


    public static class ApplicationSettingsHelper
    {
        /// <summary>
        /// A missing key throws when required and otherwise gives the default; a present key is
        /// converted to TReturnType by AppSettingsReader.
        /// </summary>
        private static TReturnType LoadAppSetting<TReturnType>(string name, bool required, TReturnType defaultValue)
        {
            if (!System.Configuration.ConfigurationManager.AppSettings.AllKeys.Contains(name))
            {
                if (required)
                {
                    throw new System.Configuration.ConfigurationErrorsException(
                        string.Format("Required setting missing: {0}", name));
                }
                return defaultValue;
            }

            var reader = new System.Configuration.AppSettingsReader();
            return (TReturnType) reader.GetValue(name, typeof (TReturnType));
        }

        /// <summary>
        /// Each property reads the configuration again on every access.
        /// </summary>
        public static Boolean UseK3Simulator
        {
            get
            {
                return LoadAppSetting("UseK3Simulator", false, false);
            }
        }

        public static string DebugAuthenticationMethod
        {
            get
            {
                return LoadAppSetting("DebugAuthenticationMethod", false, string.Empty);
            }
        }

        public static string DebugK3Location
        {
            get
            {
                return LoadAppSetting("DebugK3Location", false, string.Empty);
            }
        }

        public static int K3ServicePort
        {
            get
            {
                // These defaults match the port fields in ReadTheWebHost, and Main applies a value
                // only when it is above zero.
                return LoadAppSetting("K3ServicePort",
                                      false,
                                      11000);
            }
        }
        
        public static int K3RtwHostPort
        {
            get
            {
                return LoadAppSetting("K3RtwHostPort",
                                      false,
                                      11100);
            }
        }
    }
}
