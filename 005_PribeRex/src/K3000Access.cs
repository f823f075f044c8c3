using System;
using System.Collections.Generic ;
using System.Linq;
using System.IO;
using WebServiceProxy;
using WebServiceProxy.FFProxy;
using FileBackedQueue;
using SerializableWSRequest;
using IxvaTec;
using IxvaTec.Logging;

namespace PribeRex
{
    /// <summary>
    /// provides access to the Welnemex SMS web service for the desktop client.
    /// </summary>
    public class K3000Access
    {
        /// <summary>
        /// Process-wide single instance. Whichever GetInstance overload runs first fixes FFUrl,
        /// UseRemoteObjects and WaitForAsync for the life of the process. Later calls get that
        /// instance back and their arguments are ignored.
        /// </summary>
        private static K3000Access ms_K3000AccessInstance = null;        

        public static string QueueFileName
        {
            get
            {
                // GetTempPath ends with a directory separator, so plain concatenation gives a
                // valid path in the user's temp folder.
                return Path.GetTempPath() + "sapqueue.txt";
            }
        }

        /// <summary>
        /// Milliseconds between polls of the service app queue when WaitForAsync is set.
        /// </summary>
        private const int nAsyncWaitTime = 100;

        static IWebServiceApi ms_WebServiceProxy = null;

        /// <summary>
        /// Built during static initialization from QueueFileName, so the temp-folder queue file is
        /// bound the first time this class is touched.
        /// </summary>
        public static FBQueue<SWSRequest> theQueue = new FBQueue<SWSRequest>(QueueFileName);

        AsyncAccess m_AsyncAccess;

        static AsyncInterface ms_AsyncInterface = null;
        static bool ms_bAsyncInterfaceAvailable = false;

        /// <summary>
        /// Data-point rows buffered for the direct proxy path. Each row is a flat list of strings
        /// laid out by position; LogDataPoint describes the layout.
        /// </summary>
        List<List<string>> m_dataPointProxyArgs = null;

        public static K3000Access GetInstance()
        {
            // The null-coalescing check is not synchronized. Two threads making the first call
            // together can each build an instance, and each would run the constructor's logging.
            return ms_K3000AccessInstance ?? ( ms_K3000AccessInstance = new K3000Access() ) ;
        }

        public static K3000Access GetInstance(string i_FFUrl, bool i_UseRemoteObjects, bool i_WaitForAsync)
        {
            return ms_K3000AccessInstance ?? (ms_K3000AccessInstance = new K3000Access(i_FFUrl, i_UseRemoteObjects, i_WaitForAsync));
        }
        /// <summary>
        /// The parameterless form uses the URL from FFProxy.GetProxyUrl, the remote-objects
        /// (queued) path, and no waiting.
        /// </summary>
        private K3000Access()
            : this(null, true, false)
        {

        }

        private K3000Access(string i_FFUrl, bool i_UseRemoteObjects, bool i_WaitForAsync)
        {
            // A logger is installed only if none exists yet, so a host that set Logger.Log earlier
            // keeps its own.
            if ( null == Logger.Log )
            {
                Logger.Log = new FileLogger( Logger.DefaultLogDirectory, "K3000Access.log",
                    LoggingLevel.Info, LoggingFormat.ThreadLogLevelTimeMessage, 2048, 5, false, true, null, false );
            }

            Logger.LogInfo("------------------ K3000Access  Start ------------------");

            // A null or empty URL falls back to the address FFProxy reports. Any other string is
            // used as given.
            FFUrl             = string.IsNullOrEmpty( i_FFUrl ) ? FFProxy.GetProxyUrl() : i_FFUrl ;
            UseRemoteObjects  = i_UseRemoteObjects ;
            WaitForAsync      = i_WaitForAsync ;
            m_dataPointProxyArgs = new List<List<string>>() ;

            Logger.LogInfo( "K3000Access.K3000Access - FFUrl: {0} UseRemoteObjects: {1} WebProxy: {2}",
                FFUrl, UseRemoteObjects, ms_WebServiceProxy == null ? "is null" : "is valid" );

            // No AsyncAccess exists until a login succeeds. Each successful login creates a new
            // one around the new proxy.
            m_AsyncAccess     = null ;
        }

        /// <summary>
        /// SessionId proxy to the object WebServiceProxy.SessionId.
        /// </summary>
        public string SessionId
        { 
            get 
            {
                // Returns null before any successful login and after a successful logout.
                return ms_WebServiceProxy == null ? null : ms_WebServiceProxy.SessionId ; 
            }
        }

        /// <summary>
        /// the URL from which this instance will retrieve the address of the FFServer's proxy.
        /// </summary>
        public string FFUrl { get; private set; }

        /// <summary>
        /// a flag that indicates whether this thing will use remote objects or the web service.
        /// </summary>
        public bool UseRemoteObjects { get; private set; }

        /// <summary>
        /// a flag that indicates whether to wait for the asyn calls to complete.
        /// </summary>
        public bool WaitForAsync { get; set; }

        /// <summary>
        /// the provider used by this instance to talk to the Welnemex SMS Service.
        /// </summary>
        public object Proxy { get; private set; }

        public static bool IsValidId(string id)
        {
            return LORNETIXUtilities.IsValidId(id);
        }

        /// <summary>
        /// Logs in a user and instantiates a session - assumes desktop SSO login.
        /// </summary>
        /// <param name="i_LT">the user's license type.</param>
        /// <param name="ssoTypeId">The SSO Type.</param>
        /// <param name="tenantId">The Identifier for the tenant.</param>
        /// <param name="ssoToken">The users ssoToken.</param>
        /// <returns>User information.</returns>
        public LORNETIXLoginResponse LoginDesktopSSO(LORNETIXLoginRequestLicenseType i_LT, int ssoTypeId, string tenantId, string ssoToken)
        {
            // Logging in happens on a fresh proxy, so a failed attempt never disturbs the current
            // session. The existing proxy is swapped out only after success. UserAgent and the
            // version numbers must be set before the login call, because SetProxyUserAgent and
            // SetProxyProductVersionNumber only store values on this instance while no session
            // proxy exists.
            IWebServiceApi LocalProxy = new FFProxy(FFUrl);
            LocalProxy.UserAgent = UserAgent;
            LocalProxy.MajorVersionNumber = MajorVersionNumber;
            LocalProxy.MinorVersionNumber = MinorVersionNumber;
            LORNETIXLoginResponse response = LocalProxy.LoginDesktopSSOUser(i_LT, ssoTypeId, tenantId, ssoToken);
            

            // A null response counts as failure, the same as Success being false.
            if ((null != response) && (response.Success))
            {
                // The previous session proxy is disposed before it is replaced. Any AsyncAccess
                // built on the old proxy is dropped in favour of a new one built on this proxy.
                if (null != ms_WebServiceProxy)
                {
                    ms_WebServiceProxy.Dispose();
                }
                ms_WebServiceProxy = LocalProxy;
                Proxy = LocalProxy;
                m_AsyncAccess = new AsyncAccess(ms_WebServiceProxy);
                Logger.LogInfo("K3000Access.LoginDesktopSSO - Success - User: {0} License: {1} Mode: {2} SessionId: {3}", "SSO", i_LT, i_LT, SessionId);
                Logger.LogInfo("K3000Access.LoginDesktopSSO - Success - Response - {0}", response.ToString());
            }
            else
            {
                // The rejected proxy is disposed so that only a successful login leaves a live
                // proxy behind.
                if (LocalProxy != null)
                {
                    LocalProxy.Dispose();
                    LocalProxy = null;
                }
                Logger.LogWarning("K3000Access.LoginDesktopSSO - Failed - Input - License: {0} ssoTypeId: {1} tenantId: {2} ", i_LT, ssoTypeId, tenantId);
                if (null != response)
                {
                    Logger.LogWarning("K3000Access.LoginDesktopSSO - Failed - Response - {0}", response.ToString());
                }
            }

            return response;
        }

        /// <summary>
        /// Logs in a user and instantiates a session - assumes desktop SSO login.
        /// </summary>
        /// <param name="i_LT">the user's license type.</param>
        /// <param name="ssoTypeId">The SSO Type.</param>
        /// <param name="authToken">The user's auth token.</param>
        /// <returns>User information.</returns>
        public LORNETIXLoginResponse LoginDesktopSSOUserFromAuthToken(LORNETIXLoginRequestLicenseType i_LT, int ssoTypeId, string authToken)
        {
            IWebServiceApi LocalProxy = new FFProxy(FFUrl);
            LocalProxy.UserAgent = UserAgent;
            LocalProxy.MajorVersionNumber = MajorVersionNumber;
            LocalProxy.MinorVersionNumber = MinorVersionNumber;
            LORNETIXLoginResponse response = LocalProxy.LoginDesktopSSOUserFromAuthToken(i_LT, ssoTypeId, authToken);


            if ((null != response) && (response.Success))
            {
                if (null != ms_WebServiceProxy)
                {
                    ms_WebServiceProxy.Dispose();
                }
                ms_WebServiceProxy = LocalProxy;
                Proxy = LocalProxy;
                m_AsyncAccess = new AsyncAccess(ms_WebServiceProxy);
                Logger.LogInfo("K3000Access.LoginDesktopSSOUserFromAuthToken - Success - User: {0} License: {1} Mode: {2} SessionId: {3}", "SSO", i_LT, i_LT, SessionId);
                Logger.LogInfo("K3000Access.LoginDesktopSSOUserFromAuthToken - Success - Response - {0}", response.ToString());
            }
            else
            {
                if (LocalProxy != null)
                {
                    LocalProxy.Dispose();
                    LocalProxy = null;
                }
                Logger.LogWarning("K3000Access.LoginDesktopSSOUserFromAuthToken - Failed - Input - License: {0} ssoTypeId: {1} ", i_LT, ssoTypeId);
                if (null != response)
                {
                    Logger.LogWarning("K3000Access.LoginDesktopSSOUserFromAuthToken - Failed - Response - {0}", response.ToString());
                }
            }

            return response;
        }

        /// <summary>
        /// Logs in a user and instantiates a session - assumes SSO login.
        /// </summary>
        /// <param name="i_LT">the user's license type.</param>
        /// <returns>User information.</returns>
        public LORNETIXLoginResponse LoginSSO(LORNETIXLoginRequestLicenseType i_LT)
        {
            IWebServiceApi LocalProxy = new FFProxy(FFUrl);
            LocalProxy.UserAgent = UserAgent;
            LocalProxy.MajorVersionNumber = MajorVersionNumber;
            LocalProxy.MinorVersionNumber = MinorVersionNumber;
            LORNETIXLoginResponse response = LocalProxy.LoginSSO(i_LT);

            if ((null != response) && (response.Success))
            {
                if (null != ms_WebServiceProxy)
                {
                    ms_WebServiceProxy.Dispose();
                }
                ms_WebServiceProxy = LocalProxy;
                Proxy = LocalProxy;
                m_AsyncAccess = new AsyncAccess(ms_WebServiceProxy);
                Logger.LogInfo("K3000Access.LoginSSO - Success - User: {0} License: {1} Mode: {2} SessionId: {3}", "SSO", i_LT, i_LT, SessionId);
                Logger.LogInfo("K3000Access.LoginSSO - Success - Response - {0}", response.ToString());
            }
            else
            {
                if (LocalProxy != null)
                {
                    LocalProxy.Dispose();
                    LocalProxy = null;
                }
                Logger.LogWarning("K3000Access.LoginSSO - Failed - Input - User: {0} License: {1}", "SSO", i_LT);
                if (null != response)
                {
                    Logger.LogWarning("K3000Access.LoginSSO - Failed - Response - {0}", response.ToString());
                }
            }

            return response;
        }


        /// <summary>
        /// Logs in a user and instantiates a session.
        /// </summary>
        /// <param name="i_User">the user for which to log in.</param>
        /// <param name="i_Password">the user's password.</param>
        /// <param name="i_LT">the user's license type.</param>
        /// <returns>an authentication and authorization object containing success/error information regarding the login attempt.</returns>
        public LORNETIXLoginResponse Login(string i_User, string i_Password, LORNETIXLoginRequestLicenseType i_LT)
        {
            Logger.LogInfo("K3000Access.Login start. User: {0} License: {1}", i_User, i_LT);

            // Same swap-on-success pattern as the SSO logins. The password is passed on but never
            // logged.
            IWebServiceApi LocalProxy = new FFProxy(FFUrl) ;

            LocalProxy.UserAgent = UserAgent;
            LocalProxy.MajorVersionNumber = MajorVersionNumber;
            LocalProxy.MinorVersionNumber = MinorVersionNumber;

            LORNETIXLoginResponse response = LocalProxy.Login(i_User, i_Password, i_LT);

            // Unlike the SSO logins, a null response is not checked here. It would throw a
            // NullReferenceException instead of being treated as a failed login.
            if (response.Success)
            {
                if (null != ms_WebServiceProxy)
                {
                    Logger.LogInfo("K3000Access.Login - Disposing of existing static Proxy");
                    ms_WebServiceProxy.Dispose();
                }
                ms_WebServiceProxy = LocalProxy;
                Proxy = LocalProxy;
                m_AsyncAccess = new AsyncAccess(ms_WebServiceProxy) ;
                Logger.LogInfo("K3000Access.Login - Success - User: {0} License: {1} Mode: {2} SessionId: {3}", i_User, i_LT, i_LT, SessionId);
                Logger.LogInfo("K3000Access.Login - Success - Response - {0}", response.ToString() );
            }
            else
            {
                if (LocalProxy != null)
                {
                    LocalProxy.Dispose();
                    LocalProxy = null;
                }
                Logger.LogWarning("K3000Access.Login - Failed - Input - User: {0} License: {1}", i_User, i_LT);
                Logger.LogWarning("K3000Access.Login - Failed - Response - {0}", response.ToString() );

            }

            return response;
        }

        /// <summary>
        /// logs out a user with an existing session.
        /// </summary>
        /// <returns>an authentication and authorization object containing success/error information regarding the logout attempt.</returns>
        public LORNETIXLogoutResponse Logout()
        {
            Logger.LogInfo("K3000Access.Logout start. SessionID: {0}", SessionId);
            if (null != ms_WebServiceProxy)
            {
                // The service app is stopped first, so the worker's last flush goes out while the
                // session lives. StopServiceApp blocks until the async thread has finished.
                StopServiceApp() ;
                var logoutResponse = ms_WebServiceProxy.Logout();

                // The session proxy is dropped only if the server accepts the logout. On failure
                // the proxy stays in place, so the logout can be tried again.
                if (logoutResponse.Success)
                {
                    ms_WebServiceProxy.Dispose() ;
                    ms_WebServiceProxy = null ;
                }
                Logger.LogInfo("K3000Access.Logout end. Success: {0}", logoutResponse.Success);
                return logoutResponse;
            }
            Logger.LogInfo("K3000Access.Logout end. No Proxy");
            // With no session proxy, the result is a local failure response that carries one error
            // message. The server is not contacted.
            return new LORNETIXLogoutResponse { Success = false, Errors = new[] { new LORNETIXMessageType("Session already logged out") } };
        }

        /// <summary>
        /// specifies that the WAC should keep the session alive.
        /// </summary>
        public LORNETIXKeepAliveResponse KeepSessionAlive()
        {
            Logger.LogInfo("K3000Access.KeepSessionAlive start. SessionID: {0}", SessionId);
            // Throws a NullReferenceException if no login has succeeded yet. The same holds for
            // every direct read below.
            return ms_WebServiceProxy.KeepSessionAlive();
        }

        /// <summary>
        /// gets the current Preferences Version number for a user.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <returns>the Preferences version number.</returns>
        public int ReadPreferencesVersionNumber(string i_UserID)
        {
            Logger.LogInfo("K3000Access.ReadPreferencesVersionNumber start. UserID: {0}", i_UserID);
            return ms_WebServiceProxy.ReadPreferencesVersionNumber(i_UserID);
        }

        /// <summary>
        /// gets the user preferences from the server.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_PreferencesFileName">the filename to which to write the retrieved preferences.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool ReadPreferences(string i_UserID, string i_PreferencesFileName)
        {
            Logger.LogInfo("K3000Access.ReadPreferences start. UserID: {0} File: {1}", i_UserID, i_PreferencesFileName);
            return ms_WebServiceProxy.ReadPreferences(i_UserID, i_PreferencesFileName);
        }

        /// <summary>
        /// sends the user preferences to the server.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_PreferencesFileName">the filename from which to send the preferences.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool UpdatePreferences(string i_UserID, string i_PreferencesFileName)
        {
            // The queued and direct paths report different things. On the queued path, true means
            // the request was handed to the service app; without WaitForAsync it does not mean the
            // server got it. On the direct path, the result comes from the proxy's own call.
            bool succeeded = false;

            if (UseRemoteObjects)
            {
                if (StartAsyncInterface())
                {
                    Logger.LogInfo("K3000Access.UpdatePreferences start. ServiceApp - UserID: {0} File: {1}", i_UserID, i_PreferencesFileName);
                    ms_AsyncInterface.UpdatePreferences(i_UserID, i_PreferencesFileName);
                    if (WaitForAsync)
                    {
                        Logger.LogInfo("K3000Access.UpdatePreferences - Waiting for async call to complete.");
                        // The loop waits until the whole service app queue is empty, not just this
                        // request, and has no timeout. It blocks for as long as other queued work
                        // keeps arriving or the queue never drains.
                        while (!ms_AsyncInterface.IsQueueEmpty())
                        {
                            Logger.LogInfo("K3000Access.UpdatePreferences - Sleeping {0}ms.", nAsyncWaitTime.ToString());
                            System.Threading.Thread.Sleep(nAsyncWaitTime);
                        }
                        Logger.LogInfo("K3000Access.UpdatePreferences - Async call completed.");
                    }
                    succeeded = true;
                }
                else
                {
                    Logger.LogWarning("K3000Access.UpdatePreferences start. ServiceApp Failed - No Connection - UserID: {0} File: {1}", i_UserID, i_PreferencesFileName);
                }
            }
            else
            {
                Logger.LogInfo("K3000Access.UpdatePreferences start. Proxy - UserID: {0} File: {1}", i_UserID, i_PreferencesFileName);
                succeeded = ms_WebServiceProxy.UpdatePreferences(i_UserID, i_PreferencesFileName);
            }

            return succeeded;
        }

        /// <summary>
        /// gets the Word list IDs associated with a user.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <returns>a list of Word list IDs.</returns>
        public List<string> ReadWordLists(string i_UserID)
        {
            Logger.LogInfo("K3000Access.ReadWordLists start. UserID: {0}", i_UserID);
            return ms_WebServiceProxy.ReadWordLists(i_UserID);
        }

        /// <summary>
        /// gets the version number for a specified word list.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_WordList">the Word list's unique identifier.</param>
        /// <returns>the Word list version number.</returns>
        public int ReadWordListVersionNumber(string i_UserID, string i_WordList)
        {
            Logger.LogInfo("K3000Access.ReadWordListVersionNumber start. UserID: {0} WordList: {1}", i_UserID, i_WordList);
            return ms_WebServiceProxy.ReadWordListVersionNumber(i_UserID, i_WordList);
        }

        /// <summary>
        /// gets a Word list from the server.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_WordList">the specified Word list's unique identifier.</param>
        /// <param name="i_WordListFileName">the filename to which to write the retrieved Word list.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool ReadWordList(string i_UserID, string i_WordList, string i_WordListFileName)
        {
            Logger.LogInfo("K3000Access.ReadWordList start. UserID: {0} WordList: {1} File: {2}", i_UserID, i_WordList, i_WordListFileName);
            return ms_WebServiceProxy.ReadWordList(i_UserID, i_WordList, i_WordListFileName);
        }

        /// <summary>
        /// sends a Word list to the server.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_WordListFileName">the filename from which to send the Word list's data.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool UpdateWordList(string i_UserID, string i_WordListFileName)
        {
            bool succeeded = false;

            if (UseRemoteObjects)
            {
                if (StartAsyncInterface())
                {
                    // The service app is given a name derived from the file name without its
                    // extension. For example, "C:\\lists\\Science.xml" becomes "Science". The
                    // direct path below sends only the file name, so that name stays unused there.
                    string wordListName = Path.GetFileNameWithoutExtension(i_WordListFileName);
                    Logger.LogInfo("K3000Access.UpdateWordList start. ServiceApp - UserID: {0} WordList: {1} File: {2}", i_UserID, wordListName, i_WordListFileName);
                    ms_AsyncInterface.UpdateWordList(i_UserID, wordListName, i_WordListFileName);
                    if (WaitForAsync)
                    {
                        Logger.LogInfo("K3000Access.UpdateWordList - Waiting for async call to complete.");
                        while (!ms_AsyncInterface.IsQueueEmpty())
                        {
                            Logger.LogInfo("K3000Access.UpdateWordList - Sleeping {0}ms.", nAsyncWaitTime.ToString());
                            System.Threading.Thread.Sleep(nAsyncWaitTime);
                        }
                        Logger.LogInfo("K3000Access.UpdateWordList - Async call completed.");
                    }
                    succeeded = true;
                }
                else
                {
                    Logger.LogWarning("K3000Access.UpdateWordList start. ServiceApp Failed - No Connection - UserID: {0} File: {1}", i_UserID, i_WordListFileName);
                }
            }
            else
            {
                Logger.LogInfo("K3000Access.UpdateWordList start. Proxy - UserID: {0} File: {1}", i_UserID, i_WordListFileName);
                succeeded = ms_WebServiceProxy.UpdateWordList(i_UserID, i_WordListFileName);
            }

            return succeeded;
        }

        /// <summary>
        /// creates a Word list on the server.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_WordListFileName">the filename of the Word list to create.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool CreateWordList(string i_UserID, string i_WordListFileName)
        {
            bool succeeded = false;

            if (UseRemoteObjects)
            {
                if (StartAsyncInterface())
                {
                    string wordListName = Path.GetFileNameWithoutExtension(i_WordListFileName);
                    Logger.LogInfo("K3000Access.CreateWordList start. ServiceApp - UserID: {0} WordList: {1} File: {2}", i_UserID, wordListName, i_WordListFileName);
                    ms_AsyncInterface.CreateWordList(i_UserID, wordListName, i_WordListFileName);
                    if (WaitForAsync)
                    {
                        Logger.LogInfo("K3000Access.CreateWordList - Waiting for async call to complete.");
                        while (!ms_AsyncInterface.IsQueueEmpty())
                        {
                            Logger.LogInfo("K3000Access.CreateWordList - Sleeping {0}ms.", nAsyncWaitTime.ToString());
                            System.Threading.Thread.Sleep(nAsyncWaitTime);
                        }
                        Logger.LogInfo("K3000Access.CreateWordList - Async call completed.");
                    }
                    succeeded = true;
                }
                else
                {
                    Logger.LogWarning("K3000Access.CreateWordList start. ServiceApp Failed - No Connection - UserID: {0} File: {1}", i_UserID, i_WordListFileName);
                }
            }
            else
            {
                Logger.LogInfo("K3000Access.CreateWordList start. Proxy - UserID: {0} File: {1}", i_UserID, i_WordListFileName);
                succeeded = ms_WebServiceProxy.CreateWordList(i_UserID, i_WordListFileName);
            }

            return succeeded;
        }

        /// <summary>
        /// deletes a Word list on the server.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_WordListName">the name of the Word list to delete.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool DeleteWordList(string i_UserID, string i_WordListName)
        {
            bool succeeded = false;

            if (UseRemoteObjects)
            {
                if (StartAsyncInterface())
                {
                    Logger.LogInfo("K3000Access.DeleteWordList start. ServiceApp - UserID: {0} WordList: {1}", i_UserID, i_WordListName);
                    ms_AsyncInterface.DeleteWordList(i_UserID, i_WordListName);
                    if (WaitForAsync)
                    {
                        Logger.LogInfo("K3000Access.DeleteWordList - Waiting for async call to complete.");
                        while (!ms_AsyncInterface.IsQueueEmpty())
                        {
                            Logger.LogInfo("K3000Access.DeleteWordList - Sleeping {0}ms.", nAsyncWaitTime.ToString());
                            System.Threading.Thread.Sleep(nAsyncWaitTime);
                        }
                        Logger.LogInfo("K3000Access.DeleteWordList - Async call completed.");
                    }
                    succeeded = true;
                }
                else
                {
                    Logger.LogWarning("K3000Access.DeleteWordList start. ServiceApp Failed - No Connection - UserID: {0} WordList: {1}", i_UserID, i_WordListName);
                }
            }
            else
            {
                Logger.LogInfo("K3000Access.DeleteWordList start. Proxy - UserID: {0} WordList: {1}", i_UserID, i_WordListName);
                succeeded = ms_WebServiceProxy.DeleteWordList(i_UserID, i_WordListName);
            }

            return succeeded;
        }

        /// <summary>
        /// renames a Word list on the server.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_OldWordListName">the old Word list name.</param>
        /// <param name="i_NewWordListName">the new Word list name.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool RenameWordList(string i_UserID, string i_OldWordListName, string i_NewWordListName)
        {
            bool succeeded = false;

            if (UseRemoteObjects)
            {
                if (StartAsyncInterface())
                {
                    Logger.LogInfo("K3000Access.RenameWordList start. ServiceApp - UserID: {0} OldWordList: {1} NewWordList: {2}", i_UserID, i_OldWordListName, i_NewWordListName);
                    ms_AsyncInterface.RenameWordList(i_UserID, i_OldWordListName, i_NewWordListName);
                    if (WaitForAsync)
                    {
                        Logger.LogInfo("K3000Access.RenameWordList - Waiting for async call to complete.");
                        while (!ms_AsyncInterface.IsQueueEmpty())
                        {
                            Logger.LogInfo("K3000Access.RenameWordList - Sleeping {0}ms.", nAsyncWaitTime.ToString());
                            System.Threading.Thread.Sleep(nAsyncWaitTime);
                        }
                        Logger.LogInfo("K3000Access.RenameWordList - Async call completed.");
                    }
                    succeeded = true;
                }
                else
                {
                    Logger.LogWarning("K3000Access.RenameWordList start. ServiceApp Failed - No Connection - UserID: {0} OldWordList: {1} NewWordList: {2}", i_UserID, i_OldWordListName, i_NewWordListName);
                }
            }
            else
            {
                Logger.LogInfo("K3000Access.RenameWordList start. Proxy - UserID: {0} OldWordList: {1} NewWordList: {2}", i_UserID, i_OldWordListName, i_NewWordListName);
                succeeded = ms_WebServiceProxy.RenameWordList(i_UserID, i_OldWordListName, i_NewWordListName);
            }

            return succeeded;
        }

        /// <summary>
        /// gets the Modifiable UI IDs associated with a user.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <returns>a list of ModUIToolbarSets.</returns>
        public List<string> ReadModUIToolbarSets(string i_UserID)
        {
            Logger.LogInfo("K3000Access.ReadModUIToolbarSets start. UserID: {0}", i_UserID);
            return ms_WebServiceProxy.ReadModUIToolbarSets(i_UserID);
        }

        /// <summary>
        /// gets the version number for a specified ModUIToolbar set.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_ModUIToolbarSet">the ModUIToolbarSet's unique identifier.</param>
        /// <returns>the ModUIToolbarSet version number.</returns>
        public int ReadModUIToolbarSetVersionNumber(string i_UserID, string i_ModUIToolbarSet)
        {
            Logger.LogInfo("K3000Access.ReadModUIToolbarSetVersionNumber start. UserID: {0} ModUIToolbarSet: {1}", i_UserID, i_ModUIToolbarSet);
            return ms_WebServiceProxy.ReadModUIToolbarSetVersionNumber(i_UserID, i_ModUIToolbarSet);
        }

        /// <summary>
        /// gets a ModUIToolbarSet set from the server.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_ModUIToolbarSet">the specified ModUIToolbarSet's unique identifier.</param>
        /// <param name="i_ModUIToolbarSetFileName">the filename to which to write the retrieved ModUIToolbarSet.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool ReadModUIToolbarSet(string i_UserID, string i_ModUIToolbarSet, string i_ModUIToolbarSetFileName)
        {
            Logger.LogInfo("K3000Access.ReadModUIToolbarSet start. UserID: {0} ModUIToolbarSet: {1} File: {2}", i_UserID, i_ModUIToolbarSet, i_ModUIToolbarSetFileName);
            return ms_WebServiceProxy.ReadModUIToolbarSet(i_UserID, i_ModUIToolbarSet, i_ModUIToolbarSetFileName);
        }

        /// <summary>
        /// sends a ModUIToolbarSet to the server.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_ModUIToolbarSetFileName">the filename from which to send the ModUIToolbarSet's data.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool UpdateModUIToolbarSet(string i_UserID, string i_ModUIToolbarSetFileName)
        {
            bool succeeded = false;

            if (UseRemoteObjects)
            {
                if (StartAsyncInterface())
                {
                    // The toolbar set name is taken from the file name in the same way, for
                    // example "Tools.xml" becomes "Tools". The direct path sends only the file
                    // name.
                    string ModUIToolbarSetName = Path.GetFileNameWithoutExtension(i_ModUIToolbarSetFileName);
                    Logger.LogInfo("K3000Access.UpdateModUIToolbarSet start. ServiceApp - UserID: {0} ModUIToolbarSet: {1} File: {2}", i_UserID, ModUIToolbarSetName, i_ModUIToolbarSetFileName);
                    ms_AsyncInterface.UpdateModUIToolbarSet(i_UserID, ModUIToolbarSetName, i_ModUIToolbarSetFileName);
                    if (WaitForAsync)
                    {
                        Logger.LogInfo("K3000Access.UpdateModUIToolbarSet - Waiting for async call to complete.");
                        while (!ms_AsyncInterface.IsQueueEmpty())
                        {
                            Logger.LogInfo("K3000Access.UpdateModUIToolbarSet - Sleeping {0}ms.", nAsyncWaitTime.ToString());
                            System.Threading.Thread.Sleep(nAsyncWaitTime);
                        }
                        Logger.LogInfo("K3000Access.UpdateModUIToolbarSet - Async call completed.");
                    }
                    succeeded = true;
                }
                else
                {
                    Logger.LogWarning("K3000Access.UpdateModUIToolbarSet start. ServiceApp Failed - No Connection - UserID: {0} File: {1}", i_UserID, i_ModUIToolbarSetFileName);
                }
            }
            else
            {
                Logger.LogInfo("K3000Access.UpdateModUIToolbarSet start. Proxy - UserID: {0} File: {1}", i_UserID, i_ModUIToolbarSetFileName);
                succeeded = ms_WebServiceProxy.UpdateModUIToolbarSet(i_UserID, i_ModUIToolbarSetFileName);
            }

            return succeeded;
        }

        /// <summary>
        /// creates a ModUIToolbarSet on the server.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_ModUIToolbarSetFileName">the filename of the ModUIToolbarSet to create.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool CreateModUIToolbarSet(string i_UserID, string i_ModUIToolbarSetFileName)
        {
            bool succeeded = false;

            if (UseRemoteObjects)
            {
                if (StartAsyncInterface())
                {
                    string ModUIToolbarSetName = Path.GetFileNameWithoutExtension(i_ModUIToolbarSetFileName);
                    Logger.LogInfo("K3000Access.CreateModUIToolbarSet start. ServiceApp - UserID: {0} ModUIToolbarSet: {1} File: {2}", i_UserID, ModUIToolbarSetName, i_ModUIToolbarSetFileName);
                    ms_AsyncInterface.CreateModUIToolbarSet(i_UserID, ModUIToolbarSetName, i_ModUIToolbarSetFileName);
                    if (WaitForAsync)
                    {
                        Logger.LogInfo("K3000Access.CreateModUIToolbarSet - Waiting for async call to complete.");
                        while (!ms_AsyncInterface.IsQueueEmpty())
                        {
                            Logger.LogInfo("K3000Access.CreateModUIToolbarSet - Sleeping {0}ms.", nAsyncWaitTime.ToString());
                            System.Threading.Thread.Sleep(nAsyncWaitTime);
                        }
                        Logger.LogInfo("K3000Access.CreateModUIToolbarSet - Async call completed.");
                    }
                    succeeded = true;
                }
                else
                {
                    Logger.LogWarning("K3000Access.CreateModUIToolbarSet start. ServiceApp Failed - No Connection - UserID: {0} File: {1}", i_UserID, i_ModUIToolbarSetFileName);
                }
            }
            else
            {
                Logger.LogInfo("K3000Access.CreateModUIToolbarSet start. Proxy - UserID: {0} File: {1}", i_UserID, i_ModUIToolbarSetFileName);
                succeeded = ms_WebServiceProxy.CreateModUIToolbarSet(i_UserID, i_ModUIToolbarSetFileName);
            }

            return succeeded;
        }

        /// <summary>
        /// deletes a ModUIToolbarSet on the server.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_ModUIToolbarSetName">the name of the ModUIToolbarSet to delete.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool DeleteModUIToolbarSet(string i_UserID, string i_ModUIToolbarSetName)
        {
            bool succeeded = false;

            if (UseRemoteObjects)
            {
                if (StartAsyncInterface())
                {
                    Logger.LogInfo("K3000Access.DeleteModUIToolbarSet start. ServiceApp - UserID: {0} ModUIToolbarSet: {1}", i_UserID, i_ModUIToolbarSetName);
                    ms_AsyncInterface.DeleteModUIToolbarSet(i_UserID, i_ModUIToolbarSetName);
                    if (WaitForAsync)
                    {
                        Logger.LogInfo("K3000Access.DeleteModUIToolbarSet - Waiting for async call to complete.");
                        while (!ms_AsyncInterface.IsQueueEmpty())
                        {
                            Logger.LogInfo("K3000Access.DeleteModUIToolbarSet - Sleeping {0}ms.", nAsyncWaitTime.ToString());
                            System.Threading.Thread.Sleep(nAsyncWaitTime);
                        }
                        Logger.LogInfo("K3000Access.DeleteModUIToolbarSet - Async call completed.");
                    }
                    succeeded = true;
                }
                else
                {
                    Logger.LogWarning("K3000Access.DeleteModUIToolbarSet start. ServiceApp Failed - No Connection - UserID: {0} ModUIToolbarSet: {1}", i_UserID, i_ModUIToolbarSetName);
                }
            }
            else
            {
                Logger.LogInfo("K3000Access.DeleteModUIToolbarSet start. Proxy - UserID: {0} ModUIToolbarSet: {1}", i_UserID, i_ModUIToolbarSetName);
                succeeded = ms_WebServiceProxy.DeleteModUIToolbarSet(i_UserID, i_ModUIToolbarSetName);
            }

            return succeeded;
        }

        /// <summary>
        /// renames a ModUIToolbarSet on the server.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_OldModUIToolbarSetName">the old ModUIToolbarSet name.</param>
        /// <param name="i_NewModUIToolbarSetName">the new ModUIToolbarSet name.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool RenameModUIToolbarSet(string i_UserID, string i_OldModUIToolbarSetName, string i_NewModUIToolbarSetName)
        {
            bool succeeded = false;

            if (UseRemoteObjects)
            {
                if (StartAsyncInterface())
                {
                    Logger.LogInfo("K3000Access.RenameModUIToolbarSet start. ServiceApp - UserID: {0} OldModUIToolbarSet: {1} NewModUIToolbarSet: {2}", i_UserID, i_OldModUIToolbarSetName, i_NewModUIToolbarSetName);
                    ms_AsyncInterface.RenameModUIToolbarSet(i_UserID, i_OldModUIToolbarSetName, i_NewModUIToolbarSetName);
                    if (WaitForAsync)
                    {
                        Logger.LogInfo("K3000Access.RenameModUIToolbarSet - Waiting for async call to complete.");
                        while (!ms_AsyncInterface.IsQueueEmpty())
                        {
                            Logger.LogInfo("K3000Access.RenameModUIToolbarSet - Sleeping {0}ms.", nAsyncWaitTime.ToString());
                            System.Threading.Thread.Sleep(nAsyncWaitTime);
                        }
                        Logger.LogInfo("K3000Access.RenameModUIToolbarSet - Async call completed.");
                    }
                    succeeded = true;
                }
                else
                {
                    Logger.LogWarning("K3000Access.RenameModUIToolbarSet start. ServiceApp Failed - No Connection - UserID: {0} OldModUIToolbarSet: {1} NewModUIToolbarSet: {2}", i_UserID, i_OldModUIToolbarSetName, i_NewModUIToolbarSetName);
                }
            }
            else
            {
                Logger.LogInfo("K3000Access.RenameModUIToolbarSet start. Proxy - UserID: {0} OldModUIToolbarSet: {1} NewModUIToolbarSet: {2}", i_UserID, i_OldModUIToolbarSetName, i_NewModUIToolbarSetName);
                succeeded = ms_WebServiceProxy.RenameModUIToolbarSet(i_UserID, i_OldModUIToolbarSetName, i_NewModUIToolbarSetName);
            }

            return succeeded;
        }

        /// <summary>
        /// gets the current OCR Corrections Version number for a user.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <returns>the OCR Corrections version number.</returns>
        public int ReadOCRCorrectionsVersionNumber(string i_UserID)
        {
            Logger.LogInfo("K3000Access.ReadOCRCorrectionsVersionNumber start. UserID: {0}", i_UserID);
            return ms_WebServiceProxy.ReadOCRCorrectionsVersionNumber(i_UserID);
        }

        /// <summary>
        /// gets the user OCR Corrections from the server.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_OCRCorrectionsFileName">the filename to which to write the retrieved OCR Corrections.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool ReadOCRCorrections(string i_UserID, string i_OCRCorrectionsFileName)
        {
            Logger.LogInfo("K3000Access.ReadOCRCorrections start. UserID: {0} File: {1}", i_UserID, i_OCRCorrectionsFileName);
            return ms_WebServiceProxy.ReadOCRCorrections(i_UserID, i_OCRCorrectionsFileName);
        }

        /// <summary>
        /// sends the user OCR Corrections to the server.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_OCRCorrectionsFileName">the filename from which to send the OCR Corrections.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool UpdateOCRCorrections(string i_UserID, string i_OCRCorrectionsFileName)
        {
            bool succeeded = false;

            if (UseRemoteObjects)
            {
                if (StartAsyncInterface())
                {
                    Logger.LogInfo("K3000Access.UpdateOCRCorrections start. ServiceApp - UserID: {0} File: {1}", i_UserID, i_OCRCorrectionsFileName);
                    ms_AsyncInterface.UpdateOCRCorrections(i_UserID, i_OCRCorrectionsFileName);
                    if (WaitForAsync)
                    {
                        Logger.LogInfo("K3000Access.UpdateOCRCorrections - Waiting for async call to complete.");
                        while (!ms_AsyncInterface.IsQueueEmpty())
                        {
                            Logger.LogInfo("K3000Access.UpdateOCRCorrections - Sleeping {0}ms.", nAsyncWaitTime.ToString());
                            System.Threading.Thread.Sleep(nAsyncWaitTime);
                        }
                        Logger.LogInfo("K3000Access.UpdateOCRCorrections - Async call completed.");
                    }
                    succeeded = true;
                }
                else
                {
                    Logger.LogWarning("K3000Access.UpdateOCRCorrections start. ServiceApp Failed - No Connection - UserID: {0} File: {1}", i_UserID, i_OCRCorrectionsFileName);
                }
            }
            else
            {
                Logger.LogInfo("K3000Access.UpdateOCRCorrections start. Proxy - UserID: {0} File: {1}", i_UserID, i_OCRCorrectionsFileName);
                succeeded = ms_WebServiceProxy.UpdateOCRCorrections(i_UserID, i_OCRCorrectionsFileName);
            }

            return succeeded;
        }

        /// <summary>
        /// gets the Voice Engines associated with a user.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <returns>a list of VoiceEngines.</returns>
        public List<string> ReadVoiceEngines(string i_UserID)
        {
            Logger.LogInfo("K3000Access.ReadVoiceEngines start. UserID: {0}", i_UserID);
            return ms_WebServiceProxy.ReadVoiceEngines(i_UserID);
        }

        /// <summary>
        /// gets the version number for a specified voice engine.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_VoiceEngineName">the voice engine unique name</param>
        /// <returns>the voice engine version number.</returns>
        public int ReadVoiceEngineVersionNumber(string i_UserID, string i_VoiceEngineName)
        {
            Logger.LogInfo("K3000Access.ReadVoiceEngineVersionNumber start. UserID: {0} Name: {1}", i_UserID, i_VoiceEngineName);
            return ms_WebServiceProxy.ReadVoiceEngineVersionNumber(i_UserID, i_VoiceEngineName);
        }

        /// <summary>
        /// gets Pronunciations from the server.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_VoiceEngineName">the voice engine unique name</param>
        /// <param name="i_VoiceEngineFileName">the filename to which to write the retrieved voice engine.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool ReadPronunciations(string i_UserID, string i_VoiceEngineName, string i_VoiceEngineFileName)
        {
            Logger.LogInfo("K3000Access.ReadPronunciations start. UserID: {0} Name: {1} File: {2}", i_UserID, i_VoiceEngineName, i_VoiceEngineFileName);
            return ms_WebServiceProxy.ReadPronunciations(i_UserID, i_VoiceEngineName, i_VoiceEngineFileName);
        }

        /// <summary>
        /// sends a Voice Engines to the server.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_PronunciationsFileName">the filename from which to send the pronunciations data.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool UpdatePronunciations(string i_UserID, string i_PronunciationsFileName)
        {
            bool succeeded = false;

            if (UseRemoteObjects)
            {
                if (StartAsyncInterface())
                {
                    // The pronunciations name also comes from the file name without its extension,
                    // so the file must be named after its voice engine name.
                    string pronunciationsName = Path.GetFileNameWithoutExtension(i_PronunciationsFileName);
                    Logger.LogInfo("K3000Access.UpdatePronunciations start. ServiceApp - UserID: {0} Name: {1} File: {2}", i_UserID, pronunciationsName, i_PronunciationsFileName);
                    ms_AsyncInterface.UpdatePronunciations(i_UserID, pronunciationsName, i_PronunciationsFileName);
                    if (WaitForAsync)
                    {
                        Logger.LogInfo("K3000Access.UpdatePronunciations - Waiting for async call to complete.");
                        while (!ms_AsyncInterface.IsQueueEmpty())
                        {
                            Logger.LogInfo("K3000Access.UpdatePronunciations - Sleeping {0}ms.", nAsyncWaitTime.ToString());
                            System.Threading.Thread.Sleep(nAsyncWaitTime);
                        }
                        Logger.LogInfo("K3000Access.UpdatePronunciations - Async call completed.");
                    }
                    succeeded = true;
                }
                else
                {
                    Logger.LogWarning("K3000Access.UpdatePronunciations start. ServiceApp Failed - No Connection - UserID: {0} File: {1}", i_UserID, i_PronunciationsFileName);
                }
            }
            else
            {
                Logger.LogInfo("K3000Access.UpdatePronunciations start. Proxy - UserID: {0} File: {1}", i_UserID, i_PronunciationsFileName);
                succeeded = ms_WebServiceProxy.UpdatePronunciations(i_UserID, i_PronunciationsFileName);
            }
            return succeeded;
        }

        /// <summary>
        /// gets the ToolbarSets associated with a site.
        /// </summary>
        /// <param name="i_SiteID">the unique identifier for the site.</param>
        /// <returns>a list of ToolbarSets.</returns>
        public List<string> ReadToolbarSets(string i_SiteID)
        {
            Logger.LogInfo("K3000Access.ReadToolbarSets start. SiteID: {0}", i_SiteID);
            return ms_WebServiceProxy.ReadToolbarSets(i_SiteID);
        }

        /// <summary>
        /// gets a toolbar set from the server.
        /// </summary>
        /// <param name="i_SiteID">the unique identifier for the site.</param>
        /// <param name="i_ToolbarSetName">the name of the specified toolbar set.</param>
        /// <param name="i_ToolbarSetFileName">the filename to which to write the retrieved toolbar set.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool ReadToolbarSet(string i_SiteID, string i_ToolbarSetName, string i_ToolbarSetFileName)
        {
            Logger.LogInfo("K3000Access.ReadToolbarSet start. SiteID: {0} Name: {1} File: {2}", i_SiteID, i_ToolbarSetName, i_ToolbarSetFileName);
            return ms_WebServiceProxy.ReadToolbarSet(i_SiteID, i_ToolbarSetName, i_ToolbarSetFileName);
        }

        /// <summary>
        /// creates a toolbar set on the server.
        /// </summary>
        /// <param name="i_SiteID">the unique identifier for the site.</param>
        /// <param name="i_ToolbarSetName">the name of the toolbar set to create.</param>
        /// <param name="i_ToolbarSetFileName">the filename of the toolbar set to create.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool CreateToolbarSet(string i_SiteID, string i_ToolbarSetName, string i_ToolbarSetFileName)
        {
            bool succeeded = false;

            if (UseRemoteObjects)
            {
                if (StartAsyncInterface())
                {
                    Logger.LogInfo("K3000Access.CreateToolbarSet start. ServiceApp - SiteID: {0} Name: {1} File: {2}", i_SiteID, i_ToolbarSetName, i_ToolbarSetFileName);
                    ms_AsyncInterface.CreateToolbarSet(i_SiteID, i_ToolbarSetName, i_ToolbarSetFileName);
                    if (WaitForAsync)
                    {
                        Logger.LogInfo("K3000Access.CreateToolbarSet - Waiting for async call to complete.");
                        while (!ms_AsyncInterface.IsQueueEmpty())
                        {
                            Logger.LogInfo("K3000Access.CreateToolbarSet - Sleeping {0}ms.", nAsyncWaitTime.ToString());
                            System.Threading.Thread.Sleep(nAsyncWaitTime);
                        }
                        Logger.LogInfo("K3000Access.CreateToolbarSet - Async call completed.");
                    }
                    succeeded = true;
                }
                else
                {
                    // This branch, and the one in DeleteToolbarSet, logs a failed service app
                    // start at Info level where the other methods use Warning. Log filters that
                    // key on warnings will not catch these two.
                    Logger.LogInfo("K3000Access.CreateToolbarSet start. ServiceApp Failed - No Connection - SiteID: {0} Name: {1} File: {2}", i_SiteID, i_ToolbarSetName, i_ToolbarSetFileName);
                }
            }
            else
            {
                Logger.LogInfo("K3000Access.CreateToolbarSet start. Proxy - SiteID: {0} Name: {1} File: {2}", i_SiteID, i_ToolbarSetName, i_ToolbarSetFileName);
                succeeded = ms_WebServiceProxy.CreateToolbarSet(i_SiteID, i_ToolbarSetName, i_ToolbarSetFileName);
            }

            return succeeded;
        }

        /// <summary>
        /// deletes a toolbar set on the server.
        /// </summary>
        /// <param name="i_SiteID">the unique identifier for the site.</param>
        /// <param name="i_ToolbarSetName">the name of the toolbar set to delete.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool DeleteToolbarSet(string i_SiteID, string i_ToolbarSetName)
        {
            bool succeeded = false;

            if (UseRemoteObjects)
            {
                if (StartAsyncInterface())
                {
                    Logger.LogInfo("K3000Access.DeleteToolbarSet start. ServiceApp - SiteID: {0} Name: {1}", i_SiteID, i_ToolbarSetName);
                    ms_AsyncInterface.DeleteToolbarSet(i_SiteID, i_ToolbarSetName);
                    if (WaitForAsync)
                    {
                        Logger.LogInfo("K3000Access.DeleteToolbarSet - Waiting for async call to complete.");
                        while (!ms_AsyncInterface.IsQueueEmpty())
                        {
                            Logger.LogInfo("K3000Access.DeleteToolbarSet - Sleeping {0}ms.", nAsyncWaitTime.ToString());
                            System.Threading.Thread.Sleep(nAsyncWaitTime);
                        }
                        Logger.LogInfo("K3000Access.DeleteToolbarSet - Async call completed.");
                    }
                    succeeded = true;
                }
                else
                {
                    Logger.LogInfo("K3000Access.DeleteToolbarSet start. ServiceApp Failed - No Connection - SiteID: {0} Name: {1}", i_SiteID, i_ToolbarSetName);
                }
            }
            else
            {
                Logger.LogInfo("K3000Access.DeleteToolbarSet start. Proxy - SiteID: {0} Name: {1}", i_SiteID, i_ToolbarSetName);
                succeeded = ms_WebServiceProxy.DeleteToolbarSet(i_SiteID, i_ToolbarSetName);
            }

            return succeeded;
        }

        /// <summary>
        /// gets the current Page Info Version number for a user.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <returns>the Page Info version number.</returns>
        public int ReadPageInfoVersionNumber(string i_UserID)
        {
            Logger.LogInfo("K3000Access.ReadPageInfoVersionNumber start. UserID: {0}", i_UserID);
            return ms_WebServiceProxy.ReadPageInfoVersionNumber(i_UserID);
        }

        /// <summary>
        /// gets the user page info from the server.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_PreferencesFileName">the filename to which to write the retrieved page info.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool ReadPageInfo(string i_UserID, string i_PreferencesFileName)
        {
            Logger.LogInfo("K3000Access.ReadPageInfo start. UserID: {0} File: {1}", i_UserID, i_PreferencesFileName);
            return ms_WebServiceProxy.ReadPageInfo(i_UserID, i_PreferencesFileName);
        }

        /// <summary>
        /// sends the user page info to the server.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_PreferencesFileName">the filename from which to send the page info.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool UpdatePageInfo(string i_UserID, string i_PreferencesFileName)
        {
            bool succeeded = false;

            if (UseRemoteObjects)
            {
                if (StartAsyncInterface())
                {
                    Logger.LogInfo("K3000Access.UpdatePageInfo start. ServiceApp - UserID: {0} File: {1}", i_UserID, i_PreferencesFileName);
                    ms_AsyncInterface.UpdatePageInfo(i_UserID, i_PreferencesFileName);
                    if (WaitForAsync)
                    {
                        Logger.LogInfo("K3000Access.UpdatePageInfo - Waiting for async call to complete.");
                        while (!ms_AsyncInterface.IsQueueEmpty())
                        {
                            Logger.LogInfo("K3000Access.UpdatePageInfo - Sleeping {0}ms.", nAsyncWaitTime.ToString());
                            System.Threading.Thread.Sleep(nAsyncWaitTime);
                        }
                        Logger.LogInfo("K3000Access.UpdatePageInfo - Async call completed.");
                    }
                    succeeded = true;
                }
                else
                {
                    Logger.LogWarning("K3000Access.UpdatePageInfo start. ServiceApp Failed - No Connection - UserID: {0} File: {1}", i_UserID, i_PreferencesFileName);
                }
            }
            else
            {
                Logger.LogInfo("K3000Access.UpdatePageInfo start. Proxy - UserID: {0} File: {1}", i_UserID, i_PreferencesFileName);
                succeeded = ms_WebServiceProxy.UpdatePageInfo(i_UserID, i_PreferencesFileName);
            }

            return succeeded;
        }

        /// <summary>
        /// gets the current Local Page Info Version number for a user.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <returns>the Local Page Info version number.</returns>
        public int ReadLocalPageInfoVersionNumber(string i_UserID)
        {
            Logger.LogInfo("K3000Access.ReadLocalPageInfoVersionNumber start. UserID: {0}", i_UserID);
            return ms_WebServiceProxy.ReadLocalPageInfoVersionNumber(i_UserID);
        }

        /// <summary>
        /// gets the user local page info from the server.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_PreferencesFileName">the filename to which to write the retrieved local page info.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool ReadLocalPageInfo(string i_UserID, string i_PreferencesFileName)
        {
            Logger.LogInfo("K3000Access.ReadLocalPageInfo start. UserID: {0} File: {1}", i_UserID, i_PreferencesFileName);
            return ms_WebServiceProxy.ReadLocalPageInfo(i_UserID, i_PreferencesFileName);
        }

        /// <summary>
        /// sends the user local page info to the server.
        /// </summary>
        /// <param name="i_UserID">the unique identifier for the user.</param>
        /// <param name="i_PreferencesFileName">the filename from which to send the local page info.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool UpdateLocalPageInfo(string i_UserID, string i_PreferencesFileName)
        {
            bool succeeded = false;

            if (UseRemoteObjects)
            {
                if (StartAsyncInterface())
                {
                    Logger.LogInfo("K3000Access.UpdateLocalPageInfo start. ServiceApp - UserID: {0} File: {1}", i_UserID, i_PreferencesFileName);
                    ms_AsyncInterface.UpdateLocalPageInfo(i_UserID, i_PreferencesFileName);
                    if (WaitForAsync)
                    {
                        Logger.LogInfo("K3000Access.UpdateLocalPageInfo - Waiting for async call to complete.");
                        while (!ms_AsyncInterface.IsQueueEmpty())
                        {
                            Logger.LogInfo("K3000Access.UpdateLocalPageInfo - Sleeping {0}ms.", nAsyncWaitTime.ToString());
                            System.Threading.Thread.Sleep(nAsyncWaitTime);
                        }
                        Logger.LogInfo("K3000Access.UpdateLocalPageInfo - Async call completed.");
                    }
                    succeeded = true;
                }
                else
                {
                    Logger.LogWarning("K3000Access.UpdateLocalPageInfo start. ServiceApp Failed - No Connection - UserID: {0} File: {1}", i_UserID, i_PreferencesFileName);
                }
            }
            else
            {
                Logger.LogInfo("K3000Access.UpdateLocalPageInfo start. Proxy - UserID: {0} File: {1}", i_UserID, i_PreferencesFileName);
                succeeded = ms_WebServiceProxy.UpdateLocalPageInfo(i_UserID, i_PreferencesFileName);
            }

            return succeeded;
        }

        /// <summary>
        /// logs a dataPoint to the server.
        /// </summary>
        /// <param name="i_Action">the key id representing the action taken.</param>
        /// <param name="i_Arguments">the arguments (if any) associated with the dataPoint.</param>
        /// <param name="i_AssignmentID">the assignment id.</param>
        /// <param name="i_DocumentID">the document id.</param>
        /// <param name="i_Time">the time the action was taken.</param>
        /// <param name="i_SendNow">whether to send all pending data points now.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool LogDataPoint(int i_Action, List<string> i_Arguments, string i_AssignmentID, string i_DocumentID, DateTime i_Time, bool i_SendNow)
        {
            // With remote objects, each data point goes straight to the service app's queue and
            // i_SendNow is ignored. Nothing is buffered on this path.
            if (UseRemoteObjects)
            {
                if (StartAsyncInterface())
                {
                    Logger.LogInfo("K3000Access.LogDataPoint(Args) start. ServiceApp - Action: {0}", i_Action);
                    // The queued call gets the same fields as the direct path builds below: a
                    // fresh GUID, the action as text, assignment and document ids, and the time as
                    // a Windows file time (100-nanosecond ticks since 1601 UTC) in decimal text.
                    // Only this path passes i_Arguments on as a separate list.
                    ms_AsyncInterface.LogDataPoint(Guid.NewGuid().ToString(), i_Action.ToString(), i_AssignmentID, i_DocumentID, i_Time.ToFileTime().ToString(), i_Arguments);
                    if (WaitForAsync) 
                    {
                        Logger.LogInfo("K3000Access.LogDataPoint(Args) - Waiting for async call to complete.");
                        while (!ms_AsyncInterface.IsQueueEmpty())
                        {
                            Logger.LogInfo("K3000Access.LogDataPoint(Args) - Sleeping {0}ms.", nAsyncWaitTime.ToString());
                            System.Threading.Thread.Sleep(nAsyncWaitTime);
                        }
                        Logger.LogInfo("K3000Access.LogDataPoint(Args) - Async call completed.");
                    }
                    return true;
                }
                else
                {
                    Logger.LogInfo("K3000Access.LogDataPoint(Args) start. ServiceApp Failed - No Connection - Action: {0}", i_Action);
                    // Here false means the service app interface could not be started. A buffered
                    // point on the proxy path still returns true.
                    return false;
                }
            }
            else
            {
                // The row layout is fixed by position: index 0 is a new GUID, 1 the action, 2 the
                // assignment id, 3 the document id, 4 the file-time stamp, and any arguments
                // follow from index 5. The log lines below read list[1] as the action, so
                // reordering these Add calls changes what gets logged.
                List<string> list = new List<string>();
                list.Add(Guid.NewGuid().ToString());
                list.Add(i_Action.ToString());
                list.Add(i_AssignmentID);
                list.Add(i_DocumentID);
                list.Add(i_Time.ToFileTime().ToString());
                // A null argument list adds nothing, so the row holds only the five fixed fields.
                if (i_Arguments != null)
                {
                    list.AddRange(i_Arguments) ;
                }
                // Rows pile up in the instance buffer until a call with i_SendNow set. Every
                // pending row, not just this one, goes out in a single LogDataPoints call.
                m_dataPointProxyArgs.Add(list);

                // When the point is only buffered, the method reports true even though nothing has
                // reached the server yet.
                bool succeeded = true;
                if (i_SendNow)
                {
                    Logger.LogInfo("K3000Access.LogDataPoint (args) start. Proxy - Action: {0}", list[1] );
                    succeeded = ms_WebServiceProxy.LogDataPoints(m_dataPointProxyArgs);
                    if (!succeeded)
                    {
                        Logger.LogError("K3000Access.LogDataPoint (args) failed - Action: {0}", list[1]);
                    }
                    // The buffer is cleared whether or not the send succeeded, so a failed batch
                    // is dropped, not retried with the next one.
                    int numItems = m_dataPointProxyArgs.Count;
                    m_dataPointProxyArgs.RemoveRange(0, numItems);
                }
                return succeeded;
            }
        }

        /// <summary>
        /// logs a dataPoint to the server.
        /// </summary>
        /// <param name="i_Action">the key id representing the action taken.</param>
        /// <param name="i_Arguments">the arguments (if any) associated with the dataPoint.</param>
        /// <param name="i_AssignmentID">the assignment id.</param>
        /// <param name="i_DocumentID">the document id.</param>
        /// <param name="i_Time">the time the action was taken.</param>
        /// <returns>true if successful, false otherwise.</returns>
        public bool LogDataPoint(int i_Action, List<string> i_Arguments, string i_AssignmentID, string i_DocumentID, DateTime i_Time)
        {
            // This overload always sends now, so it flushes any points buffered by earlier calls
            // that passed i_SendNow false.
            return LogDataPoint(i_Action, i_Arguments, i_AssignmentID, i_DocumentID, i_Time, true);
        }

        /// <summary>
        /// Sends client update data points on a throwaway proxy built from FFUrl. It does not need
        /// a logged-in session and leaves the session proxy untouched. A null array returns false
        /// without contacting the server.
        /// </summary>
        public bool LogClientUpdateDataPoint(LORNETIXClientUpdateDataPoint[] clientUpdateDataPoints)
        {
            if (clientUpdateDataPoints == null) return false;

            Logger.LogInfo("K3000Access.LogClientUpdateDataPoint start - sending {0} data points.", clientUpdateDataPoints.Count());

            // create a Ffproxy to send to its server
            bool succeeded = false;
            {
                // Only the version numbers are copied onto this proxy. Unlike the login paths,
                // UserAgent is not set here.
                IWebServiceApi LocalFFProxy = new WebServiceProxy.FFProxy.FFProxy(FFUrl);
                LocalFFProxy.MajorVersionNumber = MajorVersionNumber;
                LocalFFProxy.MinorVersionNumber = MinorVersionNumber;
                // Dispose runs only if this call returns. If it throws, the local proxy is left
                // undisposed.
                succeeded = LocalFFProxy.LogClientUpdateDataPoint(clientUpdateDataPoints);
                if (LocalFFProxy != null)
                {
                    LocalFFProxy.Dispose();
                    LocalFFProxy = null;
                }
            }
            return succeeded;
        }

        /// <summary>
        /// Before login, the value is stored and copied onto the next login proxy. After login, it
        /// goes straight to the live proxy, and this instance's UserAgent property keeps its older
        /// value.
        /// </summary>
        public void SetProxyUserAgent(string userAgent)
        {
            if (ms_WebServiceProxy == null)
            {
                UserAgent = userAgent;
            }
            else
            {
                ms_WebServiceProxy.UserAgent = userAgent;
            }
        }

        /// <summary>
        /// Same rule as SetProxyUserAgent. Once a session exists, the MajorVersionNumber and
        /// MinorVersionNumber properties no longer show what the live proxy sends.
        /// </summary>
        public void SetProxyProductVersionNumber(int majorVersionNumber, int minorVersionNumber)
        {
            if (ms_WebServiceProxy == null)
            {
                MajorVersionNumber = majorVersionNumber;
                MinorVersionNumber = minorVersionNumber;
            }
            else
            {
                ms_WebServiceProxy.MajorVersionNumber = majorVersionNumber;
                ms_WebServiceProxy.MinorVersionNumber = minorVersionNumber;
            }
        }

        public string UserAgent { get; private set; }
        public int MajorVersionNumber { get; private set; }
        public int MinorVersionNumber { get; private set; }

        /// <summary>
        /// Returns true only for the student role. A null user throws a NullReferenceException.
        /// </summary>
        private static bool UserIsAStudentPredicate(LORNETIXUser i_User)
        {
            return (i_User.Role == LORNETIXRoleType.Student);
        }

        /// <summary>
        /// Creates the service app interface at most once, and only while AsyncAccess reports its
        /// thread running. Afterwards the cached flag is returned without checking that thread
        /// again. If the thread is not running and no interface exists yet, this returns false.
        /// Every queued Update/Create/Delete/Rename path then logs "No Connection" and returns
        /// false.
        /// </summary>
        public static bool StartAsyncInterface()
        {
            if (!ms_bAsyncInterfaceAvailable && AsyncAccess.ThreadRunning)
            {
                try
                {
                    Logger.LogInfo("K3000Access.StartAsyncInterface - creating AsyncInterface");
                    ms_AsyncInterface = new AsyncInterface();
                    ms_bAsyncInterfaceAvailable = true;
                }
                catch (Exception ex)
                {
                    // A failure to construct the interface surfaces to every caller as a
                    // SystemException with the cause as its inner exception. The flag stays false,
                    // so the next call tries again.
                    throw new SystemException("Welnemex 3000 asynchronous interface not started.", ex);
                }
            }
            return ms_bAsyncInterfaceAvailable;
        }

        /// <summary>
        /// Blocks until AsyncAccess reports its thread stopped, checking every 250 ms with no
        /// timeout. The cached interface is then cleared so a later StartAsyncInterface can create
        /// a fresh one. When no interface was started it does nothing.
        /// </summary>
        public static void StopServiceApp()
        {
            if (ms_bAsyncInterfaceAvailable)
            {
                Logger.LogInfo("K3000Access.StopServiceApp - stopping AsyncInterface");
                ms_AsyncInterface.StopServiceApp();
                // The order matters: the stop request goes out first, and the interface reference
                // is dropped only after the thread has stopped.
                while (AsyncAccess.ThreadRunning)
                {
                    Logger.LogInfo("Waiting for async interface to stop.");
                    System.Threading.Thread.Sleep(250);
                }
                ms_AsyncInterface = null;
                ms_bAsyncInterfaceAvailable = false;
            }
        }

        /// <summary>
        /// Passes the session id to the service app. When the interface cannot be started, the id
        /// is silently not passed on.
        /// </summary>
        public void SetSessionID(string i_SessionID)
        {
            if (StartAsyncInterface())
            {
                Logger.LogInfo("K3000Access.SetSessionID - setting Service App Interface Session ID: {0}", i_SessionID);
                ms_AsyncInterface.SetSessionID(i_SessionID);
            }
        }
    }
}
