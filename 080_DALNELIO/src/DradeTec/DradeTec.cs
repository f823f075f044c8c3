/*
 * Exposes a remote library service as a file system through IULAccessor. Public methods take
 * display paths such as "\First Last (user)\Docs\a.txt" and turn each into an owner member id and
 * relative path with CreateFileSystemNodeFromPath. They then ask the service for that node's
 * privileges and call the matching service operation only when it is permitted. Failures are not
 * thrown: each public method calls ResetError and then records an error id and message, which
 * callers read with GetErrorMsg. Downloads and uploads run on a BackgroundWorker behind a modal
 * frmStatus dialog, zipping before upload and unzipping after download through temp files. The
 * constructor opens the service client, so it must complete before any other call.
 */
using System;
using System.IO;
using System.Net;
using System.Text;
using System.ComponentModel;
using System.Windows.Forms;
using System.ServiceModel;
using System.ServiceModel.Channels;
using System.Collections.Generic;
using System.Collections.Concurrent;
using Ionic.Zip;
using Microsoft.Win32;
using System.Linq;

using DALNELIO.UL20Client;
using DALNELIO.FileTransfer;
using IxvaTec;
using IxvaTec.LORNETIXDevice;
using IxvaTec.Logging;

namespace DALNELIO.DradeTec
{
    public class DradeTec : IULAccessor
    {
        #region Members

        private const string UL10_APPLICATION_NAME = "ul";
        /// <summary>
        /// Starts at the default, then the constructor replaces it with the registry value, and
        /// that lookup falls back to the same default when the registry holds nothing.
        /// </summary>
        private string m_UniLibServiceUrl = DEFAULT_UL20_SERVICE_URL;
        private string m_UniLibFileTransferUrl = DEFAULT_UL20_FILE_TRANSFER_URL;
        /// <summary>
        /// Fallbacks used by GetUniLibFileTransferUrl and GetUniLibServiceUrl when neither registry
        /// location has a non-empty value.
        /// </summary>
        private const string DEFAULT_UL20_FILE_TRANSFER_URL = "https://www.service.example";
        private const string DEFAULT_UL20_SERVICE_URL = "https://www.service.example/fireflyback/ul2service";
        /// <summary>
        /// Public constants; the constructor writes both into the service client's user-name
        /// credentials in each binding branch.
        /// </summary>
        public const string DEFAULT_PREPROD_AUTH_USERNAME = "<AUTH_USERNAME>";
        public const string DEFAULT_PREPROD_AUTH_PASSWORD = "<AUTH_PASSWORD>";
        /// <summary>
        /// Created and opened once in the constructor and used by every service call. Nothing here
        /// replaces it, so once its channel faults, later calls throw and are reported through each
        /// method's catch block.
        /// </summary>
        private DALNELIO.UL20Client.UL2EndpointClient m_UniLib20Client = null;
        /// <summary>
        /// Cached reply of getVisibleLibraries, fetched lazily by whichever of
        /// GetManagedDirectories, GetStartingDirectories or CreateFileSystemNodeFromPath needs it
        /// first. Once a non-null value is stored it is reused for the life of the instance, so
        /// account or collection changes on the server are not seen. A null reply or a failed fetch
        /// leaves it null, and the next caller tries again.
        /// </summary>
        private DALNELIO.UL20Client.VisibleLibraries m_UniLib20VisibleLibraries = null;
        /// <summary>
        /// Last-error state shared by all operations, including work done on the background thread;
        /// GetErrorMsg reads it and ResetError clears it.
        /// </summary>
        private string m_ErrorID;
        private string m_ErrorMsg;
        /// <summary>
        /// Replaced by BgWorker_Initialize at the start of each GetFile or PutFile. BgWorker_DoGet
        /// and BgWorker_DoPut read its CancellationPending flag, so Initialize has to run before
        /// either of them.
        /// </summary>
        private BackgroundWorker m_BgWorker;
        /// <summary>
        /// Transfer object of the current upload or download. FileTransfer_Progress reads its
        /// percentage, and BgWorker_RunWorkerCompleted falls back to its first error text.
        /// </summary>
        private IFileTransfer m_FileTransferObj;
        /// <summary>
        /// Status dialog of the current transfer. Besides showing progress, a null value here tells
        /// the zip and transfer progress handlers to stop, which is how CancelBackgroundWorker
        /// halts work already under way.
        /// </summary>
        private frmStatus m_StatusDlg;
        /// <summary>
        /// Last percentage pushed to the dialog, reset to 0 for each operation, so repeated
        /// progress events with an unchanged value cause no UI call.
        /// </summary>
        private int m_OldPercentDone;
        /// <summary>
        /// Fixed at construction; decides the folder names FormatUserDirectory produces and IsMatch
        /// resolves.
        /// </summary>
        private LORNETIXUserDirectoryFormat m_UserDirectoryFormat;

        /// <summary>
        /// Set by each GetFile call, empty unless a password is given, and handed to the file
        /// transfer's Download.
        /// </summary>
        private string m_documentPassword;
        /// <summary>
        /// Outcome of the last transfer. It is written at the end of BgWorker_DoWork as Result
        /// &gt;= 0, or by synchronous GetFile from whether the destination file exists.
        /// </summary>
        private bool mBackgroundWorkerSuccess;
        /// <summary>
        /// Set only by CancelBackgroundWorker and cleared at the start of GetFile and PutFile; when
        /// true, those methods return false even if the worker finished its work.
        /// </summary>
        private bool mUserCancelled;
        #endregion

        #region Accessors

        public string UniLibServiceUrl
        {
            get { return m_UniLibServiceUrl; }
        }

        public string UniLibFileTransferUrl
        {
            get { return m_UniLibFileTransferUrl; }
        }

        /// <summary>
        /// Member id sent as the first argument of every service call and upload. The constructor
        /// stores the raw id, then replaces it with the result of GuidStringToIntegerIDString.
        /// </summary>
        public string AccessKey { get; set; }
        /// <summary>
        /// Texts shown in the status dialog: msgGetStatus while downloading, msgZipStatus while
        /// zipping before upload, msgPutStatus once the upload starts and msgUnzipStatus during
        /// extraction.
        /// </summary>
        public string msgGetStatus { get; set; }
        public string msgPutStatus { get; set; }
        public string msgCopyStatus { get; set; }
        public string msgCutStatus { get; set; }
        public string msgRenameStatus { get; set; }
        public string msgZipStatus { get; set; }
        public string msgUnzipStatus { get; set; }
        /// <summary>
        /// Title and cancel-button text copied into each new frmStatus by BgWorker_Initialize.
        /// </summary>
        public string msgTitle { get; set; }
        public string msgCancel { get; set; }
        /// <summary>
        /// Owner window for the modal status dialog; when null, ShowDialog behaves like the
        /// parameterless overload.
        /// </summary>
        public Form owner { get; set; }
        #endregion

        #region Constructor

        /// <summary>
        /// Defaults to FirstLastUserName folder names. The format chosen here fixes how library folders are
        /// named and matched for the life of the instance.
        /// </summary>
        public DradeTec(string i_memberId)
            : this(i_memberId, LORNETIXUserDirectoryFormat.FirstLastUserName)
        {
        }

        /// <summary>
        /// Setup order matters: logging and process-wide network settings first, then the two URLs,
        /// then the member id conversion, and last the client built for the service URL's scheme.
        /// The client is opened here without a catch, so a failing open surfaces as an exception
        /// from the constructor.
        /// </summary>
        public DradeTec(string i_memberId, LORNETIXUserDirectoryFormat udf)
        {
            // The raw id is stored before the registry lookups, so any exception they log through
            // LogException already carries an id.
            AccessKey = i_memberId;
            m_UserDirectoryFormat = udf;

            ResetError();

            // Both ServicePointManager settings are process-wide and affect every HTTP connection
            // in the process. Requests send their body without waiting for a 100-Continue reply,
            // and small packets are not delayed by Nagle coalescing.
            System.Net.ServicePointManager.Expect100Continue = false;
            System.Net.ServicePointManager.UseNagleAlgorithm = false;

            // A logger installed earlier by the host is kept; a file logger in the default log
            // directory is created only when none exists.
            if (IxvaTec.Logging.Logger.Log == null)
            {
                IxvaTec.Logging.Logger.Log =
                    new IxvaTec.Logging.FileLogger(
                        IxvaTec.Logging.Logger.DefaultLogDirectory,
                        "K3000UL.log");    
            }

            IxvaTec.Logging.Logger.LogInfo("------------------ DradeTec  Start ------------------");

            // Both URLs are read before the binding is built, because the scheme of the service
            // URL selects the binding branch below.
            m_UniLibFileTransferUrl = GetUniLibFileTransferUrl();
            m_UniLibServiceUrl = GetUniLibServiceUrl();

            // From here on, AccessKey holds the converted id that every service call sends.
            AccessKey = i_memberId.GuidStringToIntegerIDString();

            // Also process-wide: enables TLS 1.0, 1.1 and 1.2 for all later HTTPS connections,
            // replacing whatever set was configured before.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls |
                                                      SecurityProtocolType.Tls11 |
                                                      SecurityProtocolType.Tls12;

            if (m_UniLibServiceUrl.ToLower().StartsWith("https://"))
            {
                // Replies may be as large as int.MaxValue bytes, while the reader quotas below cap
                // each string and array at 65536 and nesting at depth 32. A reply beyond those
                // quotas fails during deserialization and is reported by the calling method's
                // catch block.
                var transport = new HttpsTransportBindingElement
                {
                    AllowCookies = true,
                    MaxReceivedMessageSize = int.MaxValue,
                    MaxBufferPoolSize = 65536,
                };
                
                // Messages are SOAP 1.1, written as UTF-8 text.
                var encoding = new TextMessageEncodingBindingElement
                {
                    ReaderQuotas =
                    {
                        MaxStringContentLength = 65536,
                        MaxArrayLength = 65536,
                        MaxBytesPerRead = 8192,
                        MaxDepth = 32,
                        MaxNameTableCharCount = 65536
                    },
                    MessageVersion = MessageVersion.Soap11,
                    WriteEncoding = Encoding.UTF8
                };

                // Replies may take up to ten minutes; opening, sending and closing are limited to
                // one minute each.
                var binding = new CustomBinding
                {
                    CloseTimeout = TimeSpan.Parse("00:01:00"),
                    OpenTimeout = TimeSpan.Parse("00:01:00"),
                    ReceiveTimeout = TimeSpan.Parse("00:10:00"),
                    SendTimeout = TimeSpan.Parse("00:01:00")
                };
                // Order matters in a CustomBinding: the encoding element comes first, and the
                // transport element must be last in the element list.
                binding.Elements.Add(encoding);
                binding.Elements.Add(transport);

                var endpointAddress = new EndpointAddress(m_UniLibServiceUrl);
                
                IxvaTec.Logging.Logger.LogInfo("DradeTec.DradeTec - Opening UL 2.0 Client: {0} at {1}", binding.ToString(), endpointAddress.ToString());

                // Credentials are assigned only if ClientCredentials exists; the same pair is set
                // in the plain-HTTP branch.
                m_UniLib20Client = new UL2EndpointClient(binding, endpointAddress);
                if (m_UniLib20Client.ClientCredentials != null)
                {
                    m_UniLib20Client.ClientCredentials.UserName.UserName = DEFAULT_PREPROD_AUTH_USERNAME;
                    m_UniLib20Client.ClientCredentials.UserName.Password = DEFAULT_PREPROD_AUTH_PASSWORD;
                }
                // The handlers are attached after Open, so the Faulted handler covers failures of
                // the already-open channel during later calls.
                m_UniLib20Client.Open();
                m_UniLib20Client.InnerChannel.Faulted += new EventHandler(InnerChannel_Faulted);
                m_UniLib20Client.InnerChannel.Opened += new EventHandler(InnerChannel_Opened);
            }
            else
            {
	            // For non-HTTPS URLs, TransportCredentialOnly with Basic client credentials makes
	            // WCF send the user name and password as HTTP Basic authentication.
	            var httpBinding = new BasicHttpBinding(BasicHttpSecurityMode.TransportCredentialOnly);
	            httpBinding.Security.Transport.Realm = "Privileged Users Only";
	            httpBinding.Security.Transport.ClientCredentialType = HttpClientCredentialType.Basic;
	            httpBinding.AllowCookies = true;
	            httpBinding.MaxBufferPoolSize = 65536;
	            // BasicHttpBinding in buffered transfer mode requires MaxBufferSize to equal
	            // MaxReceivedMessageSize, so both are set to int.MaxValue.
	            httpBinding.MaxBufferSize = int.MaxValue;
	            httpBinding.MaxReceivedMessageSize = int.MaxValue;
	            httpBinding.ReaderQuotas.MaxStringContentLength = 65536;
	            httpBinding.ReaderQuotas.MaxDepth = 32;
	            httpBinding.ReaderQuotas.MaxArrayLength = 65536;
	            httpBinding.ReaderQuotas.MaxBytesPerRead = 8192;
	            httpBinding.ReaderQuotas.MaxNameTableCharCount = 65536;
	            var httpClientAddress = new EndpointAddress(m_UniLibServiceUrl);
	            
	            IxvaTec.Logging.Logger.LogInfo("DradeTec.DradeTec - Opening UL 2.0 Client: {0} at {1}", httpBinding.ToString(), httpClientAddress.ToString());

	            m_UniLib20Client = new UL2EndpointClient(httpBinding, httpClientAddress);
	            m_UniLib20Client.ClientCredentials.UserName.UserName = DEFAULT_PREPROD_AUTH_USERNAME;
	            m_UniLib20Client.ClientCredentials.UserName.Password = DEFAULT_PREPROD_AUTH_PASSWORD;
	            m_UniLib20Client.Open();
	            m_UniLib20Client.InnerChannel.Faulted += new EventHandler(InnerChannel_Faulted);
                m_UniLib20Client.InnerChannel.Opened += new EventHandler(InnerChannel_Opened);
            }
        }

        /// <summary>
        /// Both channel handlers only log the event-argument type at error level; neither reopens
        /// nor replaces the client.
        /// </summary>
        void InnerChannel_Opened(object sender, EventArgs e)
        {
            IxvaTec.Logging.Logger.LogError("InnerChannel_Opened: {0}", e.GetType().FullName);
        }

        void InnerChannel_Faulted(object sender, EventArgs e)
        {
            IxvaTec.Logging.Logger.LogError("InnerChannel_Faulted: {0}", e.GetType().FullName);
        }

        /// <summary>
        /// The finalizer aborts the client if it was created. This runs on the finalizer thread at
        /// an unpredictable time.
        /// </summary>
        ~DradeTec()
        {
            // Abort tears the channel down without a closing exchange, so it neither blocks nor
            // throws on a faulted channel, which matters on the finalizer thread.
            if (m_UniLib20Client != null)
            {
                m_UniLib20Client.Abort();
                m_UniLib20Client = null;
            }
        }
        #endregion

        #region Public Methods

        /// <summary>
        /// Shared collections are included when listing the root.
        /// </summary>
        public short GetDirectories(string i_path, out string[] o_subDirs)
        {
            return GetDirectories(i_path, true, out o_subDirs);
        }

        /// <summary>
        /// Returns 0 whenever no exception escapes, including when listing is refused or the
        /// service returns no contents. In those cases o_subDirs stays null and the refusal is
        /// visible only through GetErrorMsg. Returns -1 after an exception.
        /// </summary>
        public short GetDirectories(string i_path, bool showShared, out string[] o_subDirs)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.GetDirectories start. Path: {0}", i_path);

            short result = -1;
            o_subDirs = null;

            ResetError();
            try
            {
                // The root, given as null, empty or a single backslash, is built from the cached
                // visible-libraries data rather than a listing call. It holds the caller's own,
                // parent and managed libraries, plus shared collections when showShared is true.
                if (string.IsNullOrEmpty(i_path) || i_path == "\\")
                {
                    o_subDirs = GetStartingDirectories(showShared);
                }
                else
                {
                    // A path whose first component matches no library resolves to owner "0" and
                    // relative path "\", and the privilege and listing calls are then made for
                    // that node.
                    var fileSystemNode = CreateFileSystemNodeFromPath(i_path);

                    IxvaTec.Logging.Logger.LogInfo("DradeTec.GetDirectories - listDirectoryContents({0}, fileSystemNode.ownerMemberId={1} fileSystemNode.relativePath={2})", AccessKey, fileSystemNode.ownerMemberId, fileSystemNode.relativePath);

                    // Every operation asks for the node's privileges first; this is a separate
                    // round trip before the listing call.
                    var fileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, fileSystemNode);
                    if (fileSystemPrivileges.listDirectoryContentsAllowed)
                    {
                        DirectoryContents dirContents = m_UniLib20Client.listDirectoryContents(AccessKey, fileSystemNode);
                        if (dirContents != null)
                        {
                            // Only subfolder names are returned here; GetFiles reads the files
                            // array of the same listing.
                            o_subDirs = dirContents.directories;
                        }
                    }
                    else
                    {
                        IxvaTec.Logging.Logger.LogInfo("DradeTec.GetDirectories - listDirectoryContents({0}, fileSystemNode.ownerMemberId={1} fileSystemNode.relativePath={2}): Not allowed to list directory contents.", 
                            AccessKey, fileSystemNode.ownerMemberId, fileSystemNode.relativePath);
                        m_ErrorID = "CLTFSGTDRERR";
                        m_ErrorMsg = String.Format("Not allowed to list directory contents for {0}", i_path);
                    }
                }
                
                IxvaTec.Logging.Logger.LogInfo("DradeTec.GetDirectories - UL 2.0 - DirCount: {0}", (o_subDirs != null) ? o_subDirs.Length.ToString() : "null");
                result = 0;
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTFSGTDRERR";
                m_ErrorMsg = ex.Message;

                ex.Data.Add("Path", i_path);
                LogException(ex, "GetDirectories");
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.GetDirectories end. Path: {0} Result: {1}", i_path, result);
            return result;
        }

        /// <summary>
        /// Lists every managed account, not just students.
        /// </summary>
        public short GetManagedDirectories(out string[] dirs)
        {
            return GetManagedDirectories(false, out dirs);
        }

        /// <summary>
        /// Returns -1 only when AccessKey is null or empty. Every other outcome returns 0,
        /// including an exception, after which dirs stays null and the error fields hold the
        /// message. Callers must therefore test dirs rather than the return code.
        /// </summary>
        public short GetManagedDirectories(bool showOnlyStudents, out string[] dirs)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.GetManagedDirectories start. AccessKey = {0}, showOnlyStudents = {1}", AccessKey, showOnlyStudents.ToString());

            dirs = null;

            ResetError();

            if (string.IsNullOrEmpty(AccessKey))
            {
                return -1;
            }

            try
            {
                List<string> dirList = new List<string>();

                // Shares the cache with GetStartingDirectories and CreateFileSystemNodeFromPath,
                // so whichever runs first fetches it.
                if (m_UniLib20VisibleLibraries == null)
                {
                    IxvaTec.Logging.Logger.LogInfo("DradeTec.GetManagedDirectories - calling getVisibleLibraries({0})", AccessKey);
                    m_UniLib20VisibleLibraries = m_UniLib20Client.getVisibleLibraries(AccessKey);
                }

                if ((m_UniLib20VisibleLibraries != null) && (m_UniLib20VisibleLibraries.managedAccounts != null))
                {
                    foreach (UserAccount ua in m_UniLib20VisibleLibraries.managedAccounts)
                    {
                        // With showOnlyStudents, an account is kept only when its
                        // userTypeDescriptive equals "STUDENT", ignoring case.
                        if (!showOnlyStudents || (showOnlyStudents && ua.userTypeDescriptive.Equals("STUDENT", StringComparison.OrdinalIgnoreCase)))
                        {
                            IxvaTec.Logging.Logger.LogInfo("DradeTec.GetManagedDirectories - add managed: {0}", ua.username);
                            // Names are formatted the same way CreateFileSystemNodeFromPath
                            // matches them, so each returned name can be used as the first
                            // component of a path.
                            dirList.Add(FormatUserDirectory(ua));
                        }
                    }
                }
                else
                {
                    IxvaTec.Logging.Logger.LogInfo("DradeTec.GetManagedDirectories - getVisibleLibraries - No Managed Accounts");
                }

                dirs = dirList.ToArray();
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTFSGTDRERR";
                m_ErrorMsg = ex.Message;

                ex.Data.Add("AccessKey", AccessKey);
                LogException(ex, "GetManagedDirectories");
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.GetManagedDirectories - finish: number of directories = {0}", (dirs != null) ? dirs.Length : 0);
            return 0;
        }

        

        /// <summary>
        /// Every public operation clears the error fields at its start, so this reports only the
        /// most recent call and must be read before the next one. Null fields come back as empty
        /// strings. For example, Exists returning false with an empty id means the service answered
        /// that the path does not exist.
        /// </summary>
        public void GetErrorMsg(out string o_strErrID, out string o_strErrMsg)
        {
            if (m_ErrorID == null)
            {
                o_strErrID = "";
            }
            else
            {
                o_strErrID = m_ErrorID;
            }

            if (m_ErrorMsg == null)
            {
                o_strErrMsg = "";
            }
            else
            {
                o_strErrMsg = m_ErrorMsg;
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.GetErrorMsg end. ErrorID: {0} ErrorMsg: {1}", m_ErrorID, m_ErrorMsg);
        }

        /// <summary>
        /// Unlike GetDirectories, the root is not listable here: null, empty or "\" returns -1 with
        /// an "Invalid path" error. A refused listing sets the directory-listing error id and still
        /// returns 0 with o_fileNames null; an exception returns -1.
        /// </summary>
        public short GetFiles(string i_path, out string[] o_fileNames)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.GetFiles start. Path: {0}", i_path);

            short result = -1;
            o_fileNames = null;

            ResetError();
            try
            {
                if (string.IsNullOrEmpty(i_path) || i_path == "\\")
                {
                    m_ErrorID = "CLTFSGTFLERR";
                    m_ErrorMsg = "Invalid path";
                    result = -1;
                }
                else
                {
                    var fileSystemNode = CreateFileSystemNodeFromPath(i_path);
                    var fileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, fileSystemNode);
                    if (fileSystemPrivileges.listDirectoryContentsAllowed)
                    {
                        DirectoryContents dirContents = m_UniLib20Client.listDirectoryContents(AccessKey, fileSystemNode);
                        if (dirContents != null)
                        {
                            o_fileNames = dirContents.files;
                        }
                    }
                    else
                    {
                        IxvaTec.Logging.Logger.LogInfo("DradeTec.GetFiles - listDirectoryContents({0}, fileSystemNode.ownerMemberId={1} fileSystemNode.relativePath={2}): Not allowed to list directory contents.",
                            AccessKey, fileSystemNode.ownerMemberId, fileSystemNode.relativePath);
                        m_ErrorID = "CLTFSGTDRERR";
                        m_ErrorMsg = String.Format("Not allowed to list directory contents for {0}", i_path);
                    }   
                    IxvaTec.Logging.Logger.LogInfo("DradeTec.GetFiles - UL 2.0 - FilesCount: {0}", (o_fileNames != null) ? o_fileNames.Length.ToString() :"null");
                    result = 0;
                }
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTFSGTFLERR";
                m_ErrorMsg = ex.Message;

                ex.Data.Add("Path", i_path);
                LogException(ex, "GetFiles");
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.GetFiles end. Path: {0} Result: {1}", i_path, result);
            return result;
        }

        /// <summary>
        /// Returns true once stats are allowed and computeStats has answered, even if its strings
        /// do not parse; the size then falls back to 0 and the date to the current local time, each
        /// with a warning. For example, sizeInBytes "2048" gives o_size 2048, while "" gives 0.
        /// Returns false when stats are refused or a call throws, leaving o_size 0 and
        /// o_lastModDate at the time of the call.
        /// </summary>
        public bool GetProperties(string i_path, out long o_size, out DateTime o_lastModDate)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.GetProperties start. Path: {0}", i_path);

            bool result = false;
            o_size = 0;
            o_lastModDate = DateTime.Now;

            ResetError();
            try
            {
                var fileSystemNode = CreateFileSystemNodeFromPath(i_path);
                var fileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, fileSystemNode);
                if (fileSystemPrivileges.computeStatsAllowed)
                {
                    StorageStats storageStats = m_UniLib20Client.computeStats(AccessKey, fileSystemNode);
                    if (!Int64.TryParse(storageStats.sizeInBytes, out o_size))
                    {
                        IxvaTec.Logging.Logger.LogWarning("DradeTec.GetProperties - UL 2.0 - size conversion failed: {0}", storageStats.sizeInBytes);
                        o_size = 0;
                    }
                    // DateTime.TryParse uses the current culture, so the service's date text must
                    // be in a form that culture accepts.
                    if (!DateTime.TryParse(storageStats.lastModifiedDate, out o_lastModDate))
                    {
                        IxvaTec.Logging.Logger.LogWarning("DradeTec.GetProperties - UL 2.0 - Mod Date conversion failed: {0}", storageStats.lastModifiedDate);
                        o_lastModDate = DateTime.Now;
                    }
                    result = true;
                }
                else
                {
                    IxvaTec.Logging.Logger.LogInfo("DradeTec.GetProperties - Not allowed to compute stats for {0}", i_path);
                    m_ErrorID = "CLTFSGTPRERR";
                    m_ErrorMsg = String.Format("Not allowed to compute stats for {0}", i_path);
                }
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTFSGTPRERR";
                m_ErrorMsg = ex.Message;

                ex.Data.Add("Path", i_path);
                LogException(ex, "GetProperties");
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.GetProperties end. Path: {0} Result: {1} Size: {2} LastModDate: {3}", i_path, result, o_size, o_lastModDate);
            return result;
        }

        /// <summary>
        /// The privilege check is made on the node of the folder to be created, not on its parent,
        /// so the service decides whether a not-yet-existing path may be created.
        /// </summary>
        public bool CreateDirectory(string i_path)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.CreateDirectory start. Path: {0}", i_path);

            bool result = false;

            ResetError();
            try
            {
                var fileSystemNode = CreateFileSystemNodeFromPath(i_path);
                var fileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, fileSystemNode);
                if (fileSystemPrivileges.createDirectoryAllowed)
                {
                    m_UniLib20Client.createDirectory(AccessKey, fileSystemNode);
                    result = true;
                }
                else
                {
                    IxvaTec.Logging.Logger.LogInfo("DradeTec.CreateDirectory  - Not permitted to create directory. Path: {0}", i_path);
                    m_ErrorID = "CLTFSCRDRERR";
                    m_ErrorMsg = String.Format("Not permitted to create directory {0}", i_path);    
                }
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTFSCRDRERR";
                m_ErrorMsg = ex.Message;

                ex.Data.Add("Path", i_path);
                LogException(ex, "CreateDirectory");
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.CreateDirectory end. Path: {0} Result: {1}", i_path, result);
            return result;
        }

        /// <summary>
        /// Non-recursive: only an empty directory is deleted.
        /// </summary>
        public bool DeleteDirectory(string i_path)
        {
            return DeleteDirectory(i_path, false);
        }

        public bool DeleteDirectory(string i_path, bool i_bDeleteSubDirs)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.DeleteDirectory start. Path: {0} DeleteSubDirs: {1}", i_path, i_bDeleteSubDirs);

            bool result = false;

            ResetError();
            try
            {
                // When i_bDeleteSubDirs is true, the emptiness check is skipped and the service
                // delete is requested regardless of contents. Otherwise the folder is listed
                // first, and deletion proceeds only when it has neither subfolders nor files.
                bool canDelete = i_bDeleteSubDirs;

                if (!i_bDeleteSubDirs)
                {
                    var fileSystemNode = CreateFileSystemNodeFromPath(i_path);
                    var fileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, fileSystemNode);
                    // If listing is refused, canDelete stays false, and the refusal message set
                    // here is replaced below by the non-empty-directory message under the same
                    // error id.
                    if (fileSystemPrivileges.listDirectoryContentsAllowed)
                    {
                        DirectoryContents dirContents = m_UniLib20Client.listDirectoryContents(AccessKey, fileSystemNode);
                        if (((dirContents.directories == null) || (dirContents.directories.Length == 0)) &&
                            ((dirContents.files == null) || (dirContents.files.Length == 0)))
                        {
                            canDelete = true;
                        }
                    }
                    else
                    {
                        IxvaTec.Logging.Logger.LogInfo("DradeTec.DeleteDirectoryContents - listDirectoryContents({0}, fileSystemNode.ownerMemberId={1} fileSystemNode.relativePath={2}): Not allowed to list directory contents.",
                                                                             AccessKey, fileSystemNode.ownerMemberId, fileSystemNode.relativePath);
                        m_ErrorID = "CLTFSDDNEERR";
                        m_ErrorMsg = String.Format("Not allowed to list directory contents for {0}", i_path);
                    }
                }

                if (!canDelete)
                {
                    IxvaTec.Logging.Logger.LogWarning("DradeTec.DeleteDirectory - UL 2.0 - Attempted deletion of non-empty directory {0}", i_path);
                    m_ErrorID = "CLTFSDDNEERR";
                    m_ErrorMsg = String.Format("Attempted deletion of non-empty directory {0}", i_path);
                }
                else
                {
                    // The node and privileges are fetched again here because the recursive path
                    // never built them; in the non-recursive case this repeats the two calls made
                    // above.
                    var fileSystemNode = CreateFileSystemNodeFromPath(i_path);
                    var fileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, fileSystemNode);
                    if (fileSystemPrivileges.deleteAllowed)
                    {
                        IxvaTec.Logging.Logger.LogInfo("DradeTec.DeleteDirectory - UL 2.0 - Delete directory {0} allowed", fileSystemNode.relativePath);
                        m_UniLib20Client.delete(AccessKey, fileSystemNode);
                        result = true;
                    }
                    else
                    {
                        IxvaTec.Logging.Logger.LogWarning("DradeTec.DeleteDirectory - UL 2.0 - Delete directory {0} not allowed", fileSystemNode.relativePath);
                        m_ErrorID = "CLTFSDLDRERR";
                        m_ErrorMsg = String.Format("Not allowed to delete directory {0}", i_path);
                    }
                }
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTFSDLDRERR";
                m_ErrorMsg = ex.Message;

                ex.Data.Add("RecusiveDelete", i_bDeleteSubDirs);
                ex.Data.Add("Path", i_path);
                LogException(ex, "DeleteDirectory");
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.DeleteDirectory end. Path: {0} DeleteSubDirs: {1} Result: {2}", i_path, i_bDeleteSubDirs, result);
            return result;
        }

        /// <summary>
        /// A single delete-privilege check; DeleteDirectory uses the same service delete call for
        /// folders.
        /// </summary>
        public bool DeleteFile(string i_filePath)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.DeleteFile start. File: {0}", i_filePath);

            bool result = false;

            ResetError();
            try
            {
                var fileSystemNode = CreateFileSystemNodeFromPath(i_filePath);
                var fileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, fileSystemNode);
                if (fileSystemPrivileges.deleteAllowed)
                {
                    IxvaTec.Logging.Logger.LogInfo("DradeTec.DeleteFile - UL 2.0 - Delete file {0} allowed", fileSystemNode.relativePath);
                    m_UniLib20Client.delete(AccessKey, fileSystemNode);
                    result = true;
                }
                else
                {
                    IxvaTec.Logging.Logger.LogWarning("DradeTec.DeleteFile - UL 2.0 - Delete file {0} not allowed", fileSystemNode.relativePath);
                    m_ErrorID = "CLTFSDLFLERR";
                    m_ErrorMsg = String.Format("Not allowed to delete file {0}", i_filePath);
                }
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTFSDLFLERR";
                m_ErrorMsg = ex.Message;

                ex.Data.Add("FilePath", i_filePath);
                LogException(ex, "DeleteFile");
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.DeleteFile end. File: {0} Result: {1}", i_filePath, result);
            return result;
        }

        /// <summary>
        /// Returns false in three cases: the service says the path is absent, the existence check
        /// is refused, or a call throws. Only the last two set an error, so GetErrorMsg tells them
        /// apart.
        /// </summary>
        public bool Exists(string i_path)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.Exists start. Path: {0}", i_path);
            
            bool result = false;

            ResetError();
            try
            {
                var fileSystemNode = CreateFileSystemNodeFromPath(i_path);
                var fileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, fileSystemNode);
                if (fileSystemPrivileges.existsAllowed)
                {
                    result = m_UniLib20Client.exists(AccessKey, fileSystemNode);
                }
                else
                {
                    IxvaTec.Logging.Logger.LogWarning("DradeTec.Exists - UL 2.0 - Existence check for {0} not allowed", fileSystemNode.relativePath);
                    m_ErrorID = "CLTFSEXSTERR";
                    m_ErrorMsg = String.Format("Existence check not allowed on {0}", i_path);
                }
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTFSEXSTERR";
                m_ErrorMsg = ex.Message;

                ex.Data.Add("Path", i_path);
                LogException(ex, "Exists");
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.Exists end. Path: {0}", i_path, result);
            return result;
        }

        /// <summary>
        /// Needs moveFromAllowed on the source node and moveToAllowed on the full destination node.
        /// Either refusal returns false with CLTFSMOVEERR, and no service move is made.
        /// </summary>
        public bool Move(string i_oldPath, string i_newPath, bool i_bRename)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.Move start. OldPath: {0} NewPath: {1}", i_oldPath, i_newPath);

            bool result = false;

            ResetError();
            try
            {
                // A trailing backslash is dropped, so "\Lib\Docs\" and "\Lib\Docs" resolve to the
                // same relative path "\Docs". A null or empty i_newPath throws here and ends in
                // the catch block.
                if (i_newPath[i_newPath.Length - 1] == '\\')
                {
                    i_newPath = i_newPath.Substring(0, i_newPath.Length - 1);
                }

                String strNewPath = Path.GetDirectoryName(i_newPath);
                String strNewFileName = Path.GetFileName(i_newPath);

                var fileSystemNode = CreateFileSystemNodeFromPath(i_oldPath);
                var fileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, fileSystemNode);
                if (fileSystemPrivileges.moveFromAllowed)
                {
                    var newFileSystemNode = CreateFileSystemNodeFromPath(i_newPath);
                    var newFileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, newFileSystemNode);
                    if (newFileSystemPrivileges.moveToAllowed)
                    {
                        m_UniLib20Client.move(AccessKey, fileSystemNode, newFileSystemNode, true);
                        result = true;
                        IxvaTec.Logging.Logger.LogInfo("DradeTec.Move - OldPath: {0} NewPath: {1} succeeded", i_oldPath, i_newPath);
                    }
                    else
                    {
                        IxvaTec.Logging.Logger.LogInfo("DradeTec.Move - OldPath: {0} NewPath: {1} failed: destination moveToAllowed = false", i_oldPath, i_newPath);
                        m_ErrorID = "CLTFSMOVEERR";
                        m_ErrorMsg = String.Format("Not allowed to move to {0}", i_newPath);
                    }
                }
                else
                {
                    IxvaTec.Logging.Logger.LogInfo("DradeTec.Move - OldPath: {0} NewPath: {1} failed: source moveFromAllowed = false", i_oldPath, i_newPath);
                    m_ErrorID = "CLTFSMOVEERR";
                    m_ErrorMsg = String.Format("Not allowed to move from {0}", i_oldPath);
                }
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTFSMOVEERR";
                m_ErrorMsg = ex.Message;

                ex.Data.Add("OldPath", i_oldPath);
                ex.Data.Add("NewPath", i_newPath);
                LogException(ex, "Move");
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.Move end. OldPath: {0} NewPath: {1} Result: {2}", i_oldPath, i_newPath, result);
            return result;
        }

        /// <summary>
        /// Mirrors Move using copyFromAllowed and copyToAllowed; the destination privilege is read
        /// from the node of the full target path.
        /// </summary>
        public bool Copy(string i_oldPath, string i_newPath)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.Copy start. OldPath: {0} NewPath: {1}", i_oldPath, i_newPath);
            
            bool result = false;

            ResetError();
            try
            {
                // Same trailing-backslash handling as Move, so "\Lib\Docs\" and "\Lib\Docs" name
                // the same target.
                if (i_newPath[i_newPath.Length - 1] == '\\')
                {
                    i_newPath = i_newPath.Substring(0, i_newPath.Length - 1);
                }

                String strNewPath = Path.GetDirectoryName(i_newPath);
                String strNewFileName = Path.GetFileName(i_newPath);

                var fileSystemNode = CreateFileSystemNodeFromPath(i_oldPath);
                var fileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, fileSystemNode);
                if (fileSystemPrivileges.copyFromAllowed)
                {
                    var newFileSystemNode = CreateFileSystemNodeFromPath(i_newPath);
                    var newFileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, newFileSystemNode);
                    if (newFileSystemPrivileges.copyToAllowed)
                    {
                        m_UniLib20Client.copy(AccessKey, fileSystemNode, newFileSystemNode, true);
                        result = true;
                        IxvaTec.Logging.Logger.LogInfo("DradeTec.Copy - OldPath: {0} NewPath: {1} succeeded", i_oldPath, i_newPath);
                    }
                    else
                    {
                        IxvaTec.Logging.Logger.LogInfo("DradeTec.Copy - OldPath: {0} NewPath: {1} failed: destination copyToAllowed = false", i_oldPath, i_newPath);
                        m_ErrorID = "CLTFSCOPYERR";
                        m_ErrorMsg = String.Format("Not allowed to copy to {0}", i_newPath);
                    }
                }
                else
                {
                    IxvaTec.Logging.Logger.LogInfo("DradeTec.Copy - OldPath: {0} NewPath: {1} failed: source copyFromAllowed = false", i_oldPath, i_newPath);
                    m_ErrorID = "CLTFSCOPYERR";
                    m_ErrorMsg = String.Format("Not allowed to copy from {0}", i_oldPath);
                }
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTFSCOPYERR";
                m_ErrorMsg = ex.Message;

                ex.Data.Add("OldPath", i_oldPath);
                ex.Data.Add("NewPath", i_newPath);
                LogException(ex, "Copy");
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.Copy end. OldPath: {0} NewPath: {1} Result: {2}", i_oldPath, i_newPath, result);
            return result;
        }

        /// <summary>
        /// Copies one source to many destinations in service calls of at most 100 each. It returns
        /// the destinations the service reported as not copied, or the whole input list when
        /// copying from the source is refused. destList is counted for the log before the try
        /// block, so a null destList throws to the caller instead of setting the error fields.
        /// </summary>
        public List<string> CopyToMultipleDestinations(string source, string destFileName, string destNewFolder, IEnumerable<string> destList, LORNETIXCopyToMultipleRequestAnnotationType annotationsType, bool overwriteIfExists)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.CopyToMultiple Start: source = {0} destFileName = {1}, destNewFolder = {2} destList.Count = {3} annotationType = {4}",
                                        source, destFileName, destNewFolder, destList.Count(), annotationsType.ToString());

            ResetError();
            List<string> failedList = new List<string>();
            try
            {
                // A null folder name is sent as an empty string.
                destNewFolder = string.IsNullOrEmpty(destNewFolder) ? string.Empty : destNewFolder;

                // The two enum types are converted by numeric value, so their members must keep
                // matching underlying values.
                var ulAnotationsType = (copyToMultipleRequestAnnotationType) annotationsType;
                var sourceFileSystemNode = CreateFileSystemNodeFromPath(source);
                var fileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, sourceFileSystemNode);
                // When copying from the source is not allowed, no call is made, the error is set as
                // in Copy and every target is returned as not copied.
                if (fileSystemPrivileges.copyFromAllowed)
                {
                    // Materialized once so that batches can be sliced with GetRange.
                    var destinations = destList.ToList();
                    int totalFilesToCopy = destinations.Count;
                    // Worked example: 250 destinations give three calls; index 0 sends 100, index
                    // 100 sends 100, and index 200 sends the remaining 50.
                    for (int index = 0; index < totalFilesToCopy; index += 100)
                    {
                        int filesToCopy = (100 < totalFilesToCopy - index) ? 100 : totalFilesToCopy - index;
                        var nextset = destinations.GetRange(index, filesToCopy);
                        

                        var result = m_UniLib20Client.copyToMultipleDestinations(AccessKey, sourceFileSystemNode, destFileName, destNewFolder, nextset.ToArray(), ulAnotationsType, overwriteIfExists);
                        if (null != result)
                        {
                            // A null reply from the service counts as no failures for that batch.
                            failedList.AddRange(result);
                        }
                    }
                }
                else
                {
                    m_ErrorID = "CLTSCOPYTOMULTERR";
                    m_ErrorMsg = String.Format("Not allowed to copy from {0}", source);
                    failedList.AddRange(destList);
                }
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTSCOPYTOMULTERR";
                m_ErrorMsg = ex.Message;

                ex.Data.Add("Source: ", source);
                ex.Data.Add("UserId: ", AccessKey);
                LogException(ex, "CopyToMultiple");

                // On an exception, the partial failure list is discarded and a single "FAILED:
                // message" entry is returned, so destinations from earlier batches are not listed
                // individually.
                failedList.Clear();
                failedList.Add(string.Format("FAILED: {0}", ex.Message));
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.CopyToMultiple End: source = {0} Not copied targets: {1}",
                                        source, string.Join(" ", failedList));

            return failedList;
        }

        /// <summary>
        /// Asynchronous by default, with no document password.
        /// </summary>
        public bool GetFile(string i_ulSourcePath, string i_localDestPath)
        {
            return GetFile(i_ulSourcePath, i_localDestPath, true);
        }

        public bool GetFile(string i_ulSourcePath, string i_localDestpath, bool doAsync)
        {
            return GetFile(i_ulSourcePath, i_localDestpath, doAsync, String.Empty);
        }

        /// <summary>
        /// Async mode starts the worker and blocks in the modal status dialog until it closes;
        /// pressing cancel runs CancelBackgroundWorker. Sync mode runs BgWorker_DoGet on the
        /// calling thread without showing the dialog. Returns true only when the user did not
        /// cancel and the transfer succeeded.
        /// </summary>
        public bool GetFile(string i_ulSourcePath, string i_localDestPath, bool doAsync, string password)
        {
            m_documentPassword = password;

            IxvaTec.Logging.Logger.LogInfo("DradeTec.GetFile start. ULFile: {0} LocalDest: {1} DoAsync: {2}", i_ulSourcePath, i_localDestPath, doAsync);

            mUserCancelled = false;

            ResetError();
            // Must precede both branches, because it creates the worker and the dialog whose state
            // BgWorker_DoGet reads.
            BgWorkerObj obj = BgWorker_Initialize(i_ulSourcePath, i_localDestPath, BgWorkerObj.BWTASK.BWTGET, msgGetStatus);

            if (doAsync)
            {
                m_BgWorker.RunWorkerAsync(obj);

                if (m_StatusDlg.ShowDialog(owner) == DialogResult.Cancel)
                {
                    CancelBackgroundWorker();
                }
                else
                {
                    m_StatusDlg = null;
                }
            }
            else
            {
                // Deleting any old destination first lets the existence check below reflect only
                // this download. If extraction fails, BgWorker_DoGet moves the raw download into
                // place, and that also counts as success here.
                if (File.Exists(obj.DestinationName))
                {
                    File.Delete(obj.DestinationName);
                }

                // Called directly, so BgWorker_DoWork does not run, and mBackgroundWorkerSuccess
                // is set from the file rather than from the Result value.
                BgWorker_DoGet(new DoWorkEventArgs(obj));
                mBackgroundWorkerSuccess = File.Exists(obj.DestinationName);
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.GetFile end. WorkerResult: {0} UserCancelled: {1} ULFile: {2} LocalDest: {3}", this.mBackgroundWorkerSuccess, this.mUserCancelled, i_ulSourcePath, i_localDestPath);
            return (!this.mUserCancelled && this.mBackgroundWorkerSuccess);
        }

        /// <summary>
        /// Modal-dialog mode by default.
        /// </summary>
        public bool PutFile(string i_localSourcePath, string i_ulDestPath)
        {
            return PutFile(i_localSourcePath, i_ulDestPath, true);
        }

        /// <summary>
        /// Unlike GetFile, this always runs the worker on a background thread. i_Async only picks
        /// how the caller waits: inside the modal dialog, or in a loop that pumps window messages
        /// until the worker stops.
        /// </summary>
        public bool PutFile(string i_localSourcePath, string i_ulDestPath, bool i_Async)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.PutFile start. LocalFile: {0} ULDest: {1}", i_localSourcePath, i_ulDestPath);

            mUserCancelled = false;

            ResetError();
            // The dialog starts with the zipping text; BgWorker_DoPut switches to msgPutStatus
            // when the upload begins.
            BgWorkerObj obj = BgWorker_Initialize(i_localSourcePath, i_ulDestPath, BgWorkerObj.BWTASK.BWTPUT, msgZipStatus);

            m_BgWorker.RunWorkerAsync(obj);

            if (i_Async)
            {
                if (m_StatusDlg.ShowDialog(owner) == DialogResult.Cancel)
                {
                    CancelBackgroundWorker();
                }
            }
            else
            {
                // mBackgroundWorkerSuccess is written at the end of BgWorker_DoWork, before the
                // worker stops being busy, so it is current when this loop ends.
                while (m_BgWorker.IsBusy)
                {
                    Application.DoEvents();
                }
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.PutFile end. WorkerResult: {0} UserCancelled: {1} LocalFile: {2} ULDest: {3}", this.mBackgroundWorkerSuccess, this.mUserCancelled, i_localSourcePath, i_ulDestPath);
            return (!this.mUserCancelled && this.mBackgroundWorkerSuccess);
        }

        /// <summary>
        /// Needs no path or privilege check; returns the service's list as is, or false with null
        /// after an exception.
        /// </summary>
        public bool GetSupportedFileTypes(out string[] o_fileTypes)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.GetSupportedFileTypes start.");

            bool result = false;
            o_fileTypes = null;

            ResetError();
            try
            {
                o_fileTypes = m_UniLib20Client.getSupportedFileTypes();
                result = true;
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTGTSFTERR";
                m_ErrorMsg = ex.Message;
                LogException(ex, "GetSupportedFileTypes");
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.GetSupportedFileTypes end. Result: {0}", result);
            return result;
        }

        /// <summary>
        /// The Can… methods each make one privilege request for the resolved node and return one
        /// flag: uploadAllowed here, then copyTo, moveTo, copyFrom, moveFrom and delete. False
        /// covers both a refusal and a failed request. Only a failure sets an error, and all of
        /// them use the directory-listing id.
        /// </summary>
        public bool CanWriteToPath(string i_path)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.CanWriteToPath start. Path: {0}", i_path);

            bool result = false;

            ResetError();
            try
            {
                // An unresolvable path yields owner "0" and "\", so the answer is the privilege
                // for that node rather than an error.
                var fileSystemNode = CreateFileSystemNodeFromPath(i_path);
                var fileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, fileSystemNode);
                result = fileSystemPrivileges.uploadAllowed;
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTFSGTDRERR";
                m_ErrorMsg = ex.Message;

                ex.Data.Add("Path", i_path);
                LogException(ex, "CanWriteToPath");
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.CanWriteToPath end. Result: {0}", result);
            return result;
        }

        /// <summary>
        /// Reads copyToAllowed, the flag Copy requires on its destination.
        /// </summary>
        public bool CanCopyToPath(string i_path)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.CanCopyToPath start. Path: {0}", i_path);

            bool result = false;

            ResetError();
            try
            {
                var fileSystemNode = CreateFileSystemNodeFromPath(i_path);
                var fileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, fileSystemNode);
                result = fileSystemPrivileges.copyToAllowed;
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTFSGTDRERR";
                m_ErrorMsg = ex.Message;

                ex.Data.Add("Path", i_path);
                LogException(ex, "CanCopyToPath");
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.CanCopyToPath end. Result: {0}", result);
            return result;
        }

        /// <summary>
        /// Reads moveToAllowed, the flag Move requires on its destination.
        /// </summary>
        public bool CanMoveToPath(string i_path)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.CanMoveToPath start. Path: {0}", i_path);

            bool result = false;

            ResetError();
            try
            {
                var fileSystemNode = CreateFileSystemNodeFromPath(i_path);
                var fileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, fileSystemNode);
                result = fileSystemPrivileges.moveToAllowed;
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTFSGTDRERR";
                m_ErrorMsg = ex.Message;

                ex.Data.Add("Path", i_path);
                LogException(ex, "CanMoveToPath");
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.CanMoveToPath end. Result: {0}", result);
            return result;
        }

        /// <summary>
        /// Reads copyFromAllowed, the flag Copy and CopyToMultipleDestinations require on the
        /// source.
        /// </summary>
        public bool CanCopyFromPath(string i_path)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.CanCopyFromPath start. Path: {0}", i_path);

            bool result = false;

            ResetError();
            try
            {
                var fileSystemNode = CreateFileSystemNodeFromPath(i_path);
                var fileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, fileSystemNode);
                result = fileSystemPrivileges.copyFromAllowed;
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTFSGTDRERR";
                m_ErrorMsg = ex.Message;

                ex.Data.Add("Path", i_path);
                LogException(ex, "CanCopyFromPath");
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.CanCopyFromPath end. Result: {0}", result);
            return result;
        }

        /// <summary>
        /// Reads moveFromAllowed, the flag Move requires on the source.
        /// </summary>
        public bool CanMoveFromPath(string i_path)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.CanMoveFromPath start. Path: {0}", i_path);

            bool result = false;

            ResetError();
            try
            {
                var fileSystemNode = CreateFileSystemNodeFromPath(i_path);
                var fileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, fileSystemNode);
                result = fileSystemPrivileges.moveFromAllowed;
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTFSGTDRERR";
                m_ErrorMsg = ex.Message;

                ex.Data.Add("Path", i_path);
                LogException(ex, "CanMoveFromPath");
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.CanMoveFromPath end. Result: {0}", result);
            return result;
        }

        /// <summary>
        /// Reads deleteAllowed, the flag both DeleteFile and DeleteDirectory require before the
        /// service delete.
        /// </summary>
        public bool CanDeletePath(string i_path)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.CanDeletePath start. Path: {0}", i_path);

            bool result = false;

            ResetError();
            try
            {
                var fileSystemNode = CreateFileSystemNodeFromPath(i_path);
                var fileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, fileSystemNode);
                result = fileSystemPrivileges.deleteAllowed;
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTFSGTDRERR";
                m_ErrorMsg = ex.Message;

                ex.Data.Add("Path", i_path);
                LogException(ex, "CanDeletePath");
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.CanDeletePath end. Result: {0}", result);
            return result;
        }

        #endregion

        #region BgWorker Private Methods

        /// <summary>
        /// Delegates used with Control.Invoke so that progress and status text reach the dialog on
        /// the thread that created it.
        /// </summary>
        private delegate void SetPercentDone(int i_percentDone);
        private delegate void SetStatusMsg(string i_stMsg);

        /// <summary>
        /// Carries the source, destination and task to the worker through DoWorkEventArgs.Argument.
        /// For a download the source is the library path and the destination a local file; for an
        /// upload it is the reverse.
        /// </summary>
        private class BgWorkerObj
        {
            public enum BWTASK { BWTGET, BWTPUT, BWTMOVE, BWTCOPY };

            public string SourceName
            {
                set;
                get;
            }

            public string DestinationName
            {
                set;
                get;
            }

            public BWTASK Task
            {
                set;
                get;
            }

            public override string ToString()
            {
                return string.Format("Source: [{0}] Dest: [{1}] Task: {2}", this.SourceName, this.DestinationName, this.Task);
            }
        }

        /// <summary>
        /// Runs at the start of every GetFile and PutFile. It pumps pending messages, builds a new
        /// BackgroundWorker and a new frmStatus with the caller's texts, and resets the progress
        /// baseline; the previous worker and dialog are simply replaced.
        /// </summary>
        private BgWorkerObj BgWorker_Initialize(string i_sourceName, string i_destName, BgWorkerObj.BWTASK i_task, string i_msgStatus)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.BgWorker_Initialize start. Source: {0} Dest: {1} Task: {2}", i_sourceName, i_destName, i_task);
            Application.DoEvents();
            
            m_BgWorker = new BackgroundWorker();
            // Without this flag, CancelAsync in CancelBackgroundWorker would throw
            // InvalidOperationException.
            m_BgWorker.WorkerSupportsCancellation = true;
            m_BgWorker.DoWork += BgWorker_DoWork;
            m_BgWorker.RunWorkerCompleted += BgWorker_RunWorkerCompleted;

            m_StatusDlg = new frmStatus();
            m_OldPercentDone = 0;
            m_StatusDlg.MessageCancel = msgCancel;
            m_StatusDlg.MessageStatus = i_msgStatus;
            m_StatusDlg.MessageTitle = msgTitle;

            BgWorkerObj obj = new BgWorkerObj();
            obj.SourceName = i_sourceName;
            obj.DestinationName = i_destName;
            obj.Task = i_task;
            IxvaTec.Logging.Logger.LogInfo("DradeTec.BgWorker_Initialize end. {0}", obj.ToString());
            return obj;
        }

        /// <summary>
        /// Runs on a thread-pool thread in async mode. Result starts at 0 and the task methods set
        /// it to -1 on any failure, so success means Result &gt;= 0.
        /// </summary>
        private void BgWorker_DoWork(object i_sender, DoWorkEventArgs i_eventArg)
        {
            i_eventArg.Result = 0;

            BgWorkerObj obj = (BgWorkerObj)i_eventArg.Argument;

            IxvaTec.Logging.Logger.LogInfo("DradeTec.BgWorker_DoWork start. {0}", obj.ToString());

            if (obj.Task == BgWorkerObj.BWTASK.BWTGET)
            {
                BgWorker_DoGet(i_eventArg);
            }
            else if (obj.Task == BgWorkerObj.BWTASK.BWTPUT)
            {
                BgWorker_DoPut(i_eventArg);
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.BgWorker_DoWork end. {0}", obj.ToString());
            // A run the user cancelled can still record success here; GetFile and PutFile combine
            // this flag with mUserCancelled.
            mBackgroundWorkerSuccess = ((int)i_eventArg.Result >= 0);
        }

        /// <summary>
        /// Three stages, each needing the one before: upload privilege on the destination, zipping
        /// the local file into a temp file, and uploading that zip. If any stage fails, Result
        /// becomes -1 and the error fields are set.
        /// </summary>
        private void BgWorker_DoPut(DoWorkEventArgs i_eventArg)
        {
            BgWorkerObj obj = (BgWorkerObj)i_eventArg.Argument;
            IxvaTec.Logging.Logger.LogInfo("DradeTec.BgWorker_DoPut start. {0}", obj.ToString());

            bool canWrite = false;

            i_eventArg.Result = 0;
            try
            {
                var fileSystemNode = CreateFileSystemNodeFromPath(obj.DestinationName);
                var fileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, fileSystemNode);
                // If the privilege request throws, canWrite stays false, and the else branch below
                // replaces the exception text with the write-access message.
                canWrite = fileSystemPrivileges.uploadAllowed;
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTFSPTFLERR";
                m_ErrorMsg = ex.Message;
                i_eventArg.Result = -1;

                ex.Data.Add("ULPath", obj.DestinationName);
                LogException(ex, "BgWorker_DoPut - Upload");
            }

            if (canWrite)
            {
                bool zipDone = false;
                // GetTempFileName creates an empty file with a unique name; Save then overwrites
                // it with the archive.
                string zippedFileToUpload = Path.GetTempFileName();

                try
                {
                    IxvaTec.Logging.Logger.LogInfo("DradeTec.BgWorker_DoPut - zipping {0} to {1}", obj.SourceName, zippedFileToUpload);
                    using (ZipFile zipFileObj = new ZipFile())
                    {
                        // Entries are encrypted with a fixed password that BgWorker_DoGet also
                        // uses when extracting downloads, so the two must change together.
                        zipFileObj.Password = "<ZIP_PASSWORD>";

                        // The archive holds a single entry, the source file; downloads likewise
                        // read only the first entry.
                        if (null != zipFileObj.AddFile(obj.SourceName))
                        {
                            // SaveProgress fires during Save, so it is attached just before;
                            // Zip_SaveProgress cancels the save once the dialog reference is null.
                            zipFileObj.SaveProgress += new EventHandler<SaveProgressEventArgs>(Zip_SaveProgress);
                            zipFileObj.Save(zippedFileToUpload);
                            zipDone = true;
                        }
                    }
                }
                catch (Exception ex)
                {
                    m_ErrorID = "ZIPError";
                    m_ErrorMsg = "Unable to create ZIP File";
                    i_eventArg.Result = -1;

                    ex.Data.Add("Source", obj.SourceName);
                    ex.Data.Add("ZippedFileToUpload", zippedFileToUpload);
                    LogException(ex, "BgWorker_DoPut - Zip");
                }

                if (zipDone)
                {
                    try
                    {
                        IxvaTec.Logging.Logger.LogInfo("DradeTec.BgWorker_DoPut - uploading {0} to {1}", zippedFileToUpload, obj.DestinationName);

                        UpdateStMsg(msgPutStatus);
                        UpdatePctDone(0);
                        string localPath = zippedFileToUpload;
                        // A new transfer object is created for each upload; storing it in
                        // m_FileTransferObj lets FileTransfer_Progress read its progress and
                        // cancel it.
                        m_FileTransferObj = new FFFileTransfer(m_UniLibFileTransferUrl);
                        var fileSystemNode = CreateFileSystemNodeFromPath(obj.DestinationName);
                        m_FileTransferObj.Progress += new ProgressEvent(FileTransfer_Progress);
                        // The node's relative path is passed twice, both times as resolved from
                        // the destination path. On a false return, the first transfer error, if
                        // any, becomes the message.
                        if (!m_FileTransferObj.Upload(AccessKey, fileSystemNode.ownerMemberId, fileSystemNode.relativePath, fileSystemNode.relativePath, localPath))
                        {
                            m_ErrorID = "CLTFSPTFLERR";
                            if (m_FileTransferObj.Errors != null && m_FileTransferObj.Errors.Count > 0)
                            {
                                m_ErrorMsg = m_FileTransferObj.Errors[0];
                            }
                            i_eventArg.Result = -1;
                        }
                    }
                    catch (Exception ex)
                    {
                        m_ErrorID = "CLTFSPTFLERR";
                        m_ErrorMsg = ex.Message;
                        i_eventArg.Result = -1;

                        ex.Data.Add("ZippedFileToUpload", zippedFileToUpload);
                        LogException(ex, "BgWorker_DoPut - Upload");
                    }

                    // The temp zip is removed whether or not the upload succeeded.
                    File.Delete(zippedFileToUpload);

                    // Cancellation is checked only after the work; setting Cancel makes
                    // RunWorkerCompleted report Cancelled.
                    if (m_BgWorker.CancellationPending)
                    {
                        i_eventArg.Cancel = true;
                    }
                }
            }
            else
            {
                m_ErrorID = "CLTFSPTFLERR";
                m_ErrorMsg = String.Format("Do not have write access to {0}", obj.DestinationName);
                i_eventArg.Result = -1;

                IxvaTec.Logging.Logger.LogWarning("DradeTec.BgWorker_DoPut - {0} does not have write access to {1}", AccessKey, obj.DestinationName);
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.BgWorker_DoPut end. {0}", obj.ToString());
        }

        /// <summary>
        /// Four steps: a download privilege check, the service lookup of the download location, the
        /// download of that location into a temp file with m_documentPassword, and extraction of
        /// the temp zip into the destination. A failure in the first three steps returns early with
        /// Result -1.
        /// </summary>
        private void BgWorker_DoGet(DoWorkEventArgs i_eventArg)
        {
            BgWorkerObj obj = (BgWorkerObj)i_eventArg.Argument;
            string tempAddress = Path.GetTempFileName();

            i_eventArg.Result = 0;

            IxvaTec.Logging.Logger.LogInfo("DradeTec.BgWorker_DoGet start. {0} Temp: {1}", obj.ToString(), tempAddress);

            try
            {
                string localPath = null;
                m_FileTransferObj = new FFFileTransfer(m_UniLibFileTransferUrl);
                var fileSystemNode = CreateFileSystemNodeFromPath(obj.SourceName);

                var fileSystemPrivileges = m_UniLib20Client.getFileSystemPrivileges(AccessKey, fileSystemNode);
                // A refused download returns before any transfer starts.
                if (!fileSystemPrivileges.downloadAllowed)
                {
                    m_ErrorID = "CLTFSGTFLERR";
                    m_ErrorMsg = String.Format("Not allowed to download file {0}", obj.SourceName);
                    i_eventArg.Result = -1;
                    return;
                }

                IxvaTec.Logging.Logger.LogInfo("DradeTec.BgWorker_DoGet - retrieving download location for {0}", obj.SourceName);

                // The service supplies the location that the transfer object downloads; the
                // library path itself is not given to the transfer.
                localPath = m_UniLib20Client.getFileDownloadLocation(AccessKey, fileSystemNode);
                m_FileTransferObj.Progress += new ProgressEvent(FileTransfer_Progress);

                IxvaTec.Logging.Logger.LogInfo("DradeTec.BgWorker_DoGet - downloading {0} to {1}", localPath, tempAddress);
                 
                m_FileTransferObj.Download(localPath, tempAddress, m_documentPassword);
            }
            catch (WebException ex)
            {
                m_ErrorID = "CLTFSGTFLWEBERR";
                m_ErrorMsg = ex.Message;
                i_eventArg.Result = -1;

                ex.Data.Add("Source", obj.SourceName);
                ex.Data.Add("TempFile", tempAddress);
                LogException(ex, "BgWorker_DoGet - Download");

                // For HTTP errors the server's status description is appended, e.g. "...(404) Not
                // Found. : Not Found".
                if (ex.Response is HttpWebResponse)
                {
                    m_ErrorMsg += " : " + ((HttpWebResponse)ex.Response).StatusDescription;
                }
                return;
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTFSGTFLERR";
                m_ErrorMsg = ex.Message;
                i_eventArg.Result = -1;

                ex.Data.Add("Source", obj.SourceName);
                ex.Data.Add("TempFile", tempAddress);
                LogException(ex, "BgWorker_DoGet - Download");
                return;
            }

            // Unzip from disk to disk first.
            try
            {
                IxvaTec.Logging.Logger.LogInfo("DradeTec.BgWorker_DoGet - unzipping {0} to {1}", tempAddress, obj.DestinationName);

                UpdateStMsg(msgUnzipStatus);
                UpdatePctDone(0);

                // Only the first archive entry is written to the destination, which
                // FileMode.Create creates or truncates.
                using (ZipFile zipFile = ZipFile.Read(tempAddress))
                {
                    using (FileStream fs = new FileStream(obj.DestinationName, FileMode.Create))
                    {
                        zipFile.ExtractProgress += new EventHandler<ExtractProgressEventArgs>(Zip_ExtractProgress);
                        // Uses the same fixed password that BgWorker_DoPut sets when zipping.
                        zipFile[0].ExtractWithPassword(fs, "<ZIP_PASSWORD>");
                    }
                }
            }
            catch (Exception ex)
            {
                ex.Data.Add("TempFile", tempAddress);
                ex.Data.Add("Dest", obj.DestinationName);
                LogException(ex, "BgWorker_DoGet - Unzip");

                // If the download is not a readable zip or extraction fails, the partial
                // destination is removed and the downloaded file is moved into its place
                // unchanged. The operation still counts as successful, and an exception from this
                // move is not caught here.
                if (File.Exists(obj.DestinationName))
                {
                    File.Delete(obj.DestinationName);
                }

                File.Move(tempAddress, obj.DestinationName);
            }

            // After the fallback move the temp file no longer exists; File.Delete does not throw
            // for a missing file.
            File.Delete(tempAddress);

            // As in BgWorker_DoPut, cancellation is checked only after all work is done.
            if (m_BgWorker.CancellationPending)
            {
                i_eventArg.Cancel = true;
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.BgWorker_DoGet end. {0}", obj.ToString());
        }

        /// <summary>
        /// Runs after DoWork ends, on the starting thread when that thread has a WinForms
        /// synchronization context. It fills the error fields only when DoWork left none,
        /// preferring the transfer object's first error, then the worker exception, then a generic
        /// message. It then closes the dialog to match the outcome.
        /// </summary>
        private void BgWorker_RunWorkerCompleted(object i_sender, RunWorkerCompletedEventArgs i_eventArg)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.BgWorker_RunWorkerCompleted begin");

            // Cancelled and Error are tested before Result, because
            // RunWorkerCompletedEventArgs.Result throws when the run was cancelled or failed.
            if (i_eventArg.Cancelled || mUserCancelled)
            {
                IxvaTec.Logging.Logger.LogInfo("DradeTec.BgWorker_RunWorkerCompleted - User Cancelled");
            }
            else if (i_eventArg.Error != null || (i_eventArg.Result != null && (int)(i_eventArg.Result) != 0))
            {
                if (string.IsNullOrEmpty(m_ErrorID))
                {
                    // RWERR is kept only when the transfer object supplies a message; the other
                    // branches overwrite it.
                    m_ErrorID = "RWERR";

                    if (m_FileTransferObj != null && m_FileTransferObj.Errors != null && m_FileTransferObj.Errors.Count > 0)
                    {
                        m_ErrorMsg = m_FileTransferObj.Errors[0];
                    }
                    else if (i_eventArg.Error != null)
                    {
                        m_ErrorID = "EXCEPTIONERR";
                        m_ErrorMsg = i_eventArg.Error.Message;
                    }
                    else
                    {
                        m_ErrorID = "UNKNOWNERR";
                        m_ErrorMsg = "An unknown error occured.";
                    }

                    IxvaTec.Logging.Logger.LogInfo("DradeTec.BgWorker_RunWorkerCompleted - Error: {0} / {1}", m_ErrorID, m_ErrorMsg);
                }

                if (m_StatusDlg != null)
                {
                    m_StatusDlg.CloseFromError();
                }
            }
            else
            {
                IxvaTec.Logging.Logger.LogInfo("DradeTec.BgWorker_RunWorkerCompleted - Success");
                if (m_StatusDlg != null)
                {
                    m_StatusDlg.CloseSuccessfully();
                }
            }

            // The dialog reference is cleared on every path, so any late progress event cancels
            // its work.
            m_StatusDlg = null;
        }
        #endregion

        #region Override Eventhandlers

        #region Zip Events

        /// <summary>
        /// A null m_StatusDlg means the run was cancelled or has finished, so every save event
        /// except completion cancels the save.
        /// </summary>
        private void Zip_SaveProgress(object i_sender, SaveProgressEventArgs i_eventArg)
        {
            if (m_StatusDlg == null && i_eventArg.EventType != ZipProgressEventType.Saving_Completed)
            {
                i_eventArg.Cancel = true;
                return;
            }

            // The percentage is bytes read divided by one hundredth of the total, truncated; for
            // example, 512 of 2048 bytes gives 512 / 20.48 = 25.
            if (i_eventArg.EventType == ZipProgressEventType.Saving_EntryBytesRead)
            {
                // Update Progress of Zip
                int percentDone = (int)(i_eventArg.BytesTransferred / (0.01 * i_eventArg.TotalBytesToTransfer));
                if (percentDone != m_OldPercentDone)
                {
                    UpdatePctDone(percentDone);
                    m_OldPercentDone = percentDone;
                }
            }
        }

        /// <summary>
        /// Same rule as Zip_SaveProgress, applied to extraction. Progress is computed the same way,
        /// e.g. 300 of 1200 bytes gives 25, and UpdatePctDone drops unchanged values.
        /// </summary>
        private void Zip_ExtractProgress(object i_sender, ExtractProgressEventArgs i_eventArg)
        {
            if (m_StatusDlg == null && i_eventArg.EventType != ZipProgressEventType.Extracting_AfterExtractAll)
            {
                i_eventArg.Cancel = true;
                return;
            }

            if (i_eventArg.EventType == ZipProgressEventType.Extracting_EntryBytesWritten)
            {
                // Update Progress of Zip
                int percentDone = (int)(i_eventArg.BytesTransferred / (0.01 * i_eventArg.TotalBytesToTransfer));
                UpdatePctDone(percentDone);
            }
        }
        #endregion
        #endregion

        #region UI Methods

        /// <summary>
        /// Invoke target for UpdatePctDone; runs on the dialog's thread.
        /// </summary>
        private void UpdatePercentDone(int i_percentDone)
        {
            if (m_StatusDlg != null)
            {
                m_StatusDlg.PercentDone = i_percentDone;
            }
        }

        
        /// <summary>
        /// Skips values equal to the last one sent and does nothing without a dialog. From another
        /// thread the update goes through Invoke, which waits until the dialog's thread has applied
        /// it. The baseline is updated only when a dialog exists.
        /// </summary>
        private void UpdatePctDone(int i_percentDone)
        {
            if (i_percentDone != m_OldPercentDone)
            {
                if (m_StatusDlg != null)
                {
                    if (m_StatusDlg.InvokeRequired)
                    {
                        SetPercentDone spd = new SetPercentDone(UpdatePercentDone);
                        m_StatusDlg.Invoke(spd, new object[] { i_percentDone });
                    }
                    else
                    {
                        m_StatusDlg.PercentDone = i_percentDone;
                    }
                    m_OldPercentDone = i_percentDone;
                }
            }
        }

        /// <summary>
        /// Invoke target for UpdateStMsg.
        /// </summary>
        private void SetStMsg(string i_stMsg)
        {
            if (m_StatusDlg != null)
            {
                m_StatusDlg.MessageStatus = i_stMsg;
            }
        }

        /// <summary>
        /// Same marshalling as UpdatePctDone, applied to the status text, without any repeat
        /// filter.
        /// </summary>
        private void UpdateStMsg(string i_stMsg)
        {
            if (m_StatusDlg != null)
            {
                if (m_StatusDlg.InvokeRequired)
                {
                    SetStatusMsg ssm = new SetStatusMsg(SetStMsg);
                    m_StatusDlg.Invoke(ssm, new object[] { i_stMsg });
                }
                else
                {
                    m_StatusDlg.MessageStatus = i_stMsg;
                }
            }
        }

        /// <summary>
        /// Called by the transfer object as bytes move. A null dialog means the user cancelled or
        /// the run ended, so an unfinished transfer is cancelled; at 100 percent it is left alone.
        /// </summary>
        private void FileTransfer_Progress()
        {
            int percentDone = m_FileTransferObj.PercentComplete;

            if (m_StatusDlg == null && percentDone != 100)
            {
                m_FileTransferObj.CancelTransfer();
                return;
            }

            UpdatePctDone(percentDone);
        }
        #endregion

        #region Private Methods

        /// <summary>
        /// Called at the start of every public operation, which is why GetErrorMsg reflects only
        /// the latest one.
        /// </summary>
        private void ResetError()
        {
            m_ErrorID = null;
            m_ErrorMsg = null;
        }

        /// <summary>
        /// Asks the service's isUp. False without an exception gives CLTFSDOWN; an exception gives
        /// CLTFSISUPERR.
        /// </summary>
        private bool IsUniLibAccessible()
        {
            bool result = false;

            ResetError();
            try
            {
                result = m_UniLib20Client.isUp();
                if (!result)
                {
                    m_ErrorID = "CLTFSDOWN";
                    m_ErrorMsg = "Connection was established, but there was a server processing error.";
                }
            }
            catch (Exception ex)
            {
                m_ErrorID = "CLTFSISUPERR";
                m_ErrorMsg = ex.Message;

                LogException(ex, "IsUniLibAccessible");
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.IsUniLibAccessible end. Result: {0}", result);
            return result;
        }

        /// <summary>
        /// Lists top-level folders in a fixed order: the caller's own account, parent accounts,
        /// managed accounts, and, when showShared is true, shared collection names. If the
        /// visible-libraries request fails, the result is an empty array and only a log entry is
        /// written. The error fields are left untouched, so GetDirectories still returns 0.
        /// </summary>
        private string[] GetStartingDirectories(bool showShared = true)
        {
            IxvaTec.Logging.Logger.LogInfo("DradeTec.GetStartingDirectories start");
            List<string> dirList = new List<string>();

            if (m_UniLib20VisibleLibraries == null)
            {
                try
                {
                    IxvaTec.Logging.Logger.LogInfo("DradeTec.GetStartingDirectories - calling getVisibleLibraries({0})", AccessKey);
                    m_UniLib20VisibleLibraries = m_UniLib20Client.getVisibleLibraries(AccessKey);
                }
                catch (Exception ex)
                {
                    LogException(ex, "GetStartingDirectories");
                }
            }

            if (m_UniLib20VisibleLibraries == null)
            {
                IxvaTec.Logging.Logger.LogWarning("DradeTec.GetStartingDirectories - getVisibleLibraries failed");
            }
            else
            {
                if (m_UniLib20VisibleLibraries.userAccount != null)
                {
                    IxvaTec.Logging.Logger.LogInfo("DradeTec.GetStartingDirectories - add user: {0}", m_UniLib20VisibleLibraries.userAccount.username);
                    dirList.Add(FormatUserDirectory(m_UniLib20VisibleLibraries.userAccount));
                }
                else
                {
                    IxvaTec.Logging.Logger.LogWarning("DradeTec.GetStartingDirectories - getVisibleLibraries - No User Account");
                }

                if (m_UniLib20VisibleLibraries.parentAccounts != null)
                {
                    foreach (UserAccount ua in m_UniLib20VisibleLibraries.parentAccounts)
                    {
                        IxvaTec.Logging.Logger.LogInfo("DradeTec.GetStartingDirectories - add parent: {0}", ua.username);
                        dirList.Add(FormatUserDirectory(ua));
                    }
                }
                else
                {
                    IxvaTec.Logging.Logger.LogInfo("DradeTec.GetStartingDirectories - getVisibleLibraries - No Parent Accounts");
                }

                if (m_UniLib20VisibleLibraries.managedAccounts != null)
                {
                    foreach (UserAccount ua in m_UniLib20VisibleLibraries.managedAccounts)
                    {
                        IxvaTec.Logging.Logger.LogInfo("DradeTec.GetStartingDirectories - add managed: {0}", ua.username);
                        dirList.Add(FormatUserDirectory(ua));
                    }
                }
                else
                {
                    IxvaTec.Logging.Logger.LogInfo("DradeTec.GetStartingDirectories - getVisibleLibraries - No Managed Accounts");
                }

                if (showShared)
                {
                    if (m_UniLib20VisibleLibraries.sharedCollections != null && m_UniLib20VisibleLibraries.sharedCollections.collectionNames != null)
                    {
                        foreach (string collectionName in m_UniLib20VisibleLibraries.sharedCollections.collectionNames)
                        {
                            IxvaTec.Logging.Logger.LogInfo("DradeTec.GetStartingDirectories - add shared: {0}", collectionName);
                            // Shared collections are listed by bare name rather than through
                            // FormatUserDirectory; CreateFileSystemNodeFromPath matches them by
                            // name in the same way.
                            dirList.Add(collectionName);
                        }
                    }
                    else
                    {
                        IxvaTec.Logging.Logger.LogInfo("DradeTec.GetStartingDirectories - getVisibleLibraries - No Shared Collections Accounts");
                    }
                }
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.GetStartingDirectories end. DirCount: {0}", dirList != null ? dirList.Count : 0);
            return dirList.ToArray();
        }

        /// <summary>
        /// Splits a display path into its first component and the rest, then looks that component
        /// up among the visible libraries in the order user, parents, managed, shared. The first
        /// match wins, so a name found in two groups resolves to the earlier one. Unresolved paths
        /// keep the defaults below, owner "0" and "\", and no error is raised.
        /// </summary>
        private FileSystemNode CreateFileSystemNodeFromPath(string i_path, bool showShared = true)
        {
            FileSystemNode fileSystemNode = new FileSystemNode();
            fileSystemNode.ownerMemberId = "0";     // should always be a pathalogical case if we don't find a match
            fileSystemNode.relativePath = @"\";     // should always be a pathalogical case if we don't find a match

            string ownerMemberId = null;
            string type = string.Empty;
            string relativePath = null;

            if (!string.IsNullOrEmpty(i_path))
            {
                if (m_UniLib20VisibleLibraries == null)
                {
                    try
                    {
                        m_UniLib20VisibleLibraries = m_UniLib20Client.getVisibleLibraries(AccessKey);
                    }
                    catch (Exception ex)
                    {
                        LogException(ex, "CreateFileSystemNodeFromPath");
                    }
                }

                if (m_UniLib20VisibleLibraries != null)
                {
                    int pathStart = 0;
                    // The leading backslash is optional: "\A B (ab1)\Docs" and "A B (ab1)\Docs"
                    // both give first component "A B (ab1)" and relative path "\Docs".
                    if (i_path[0] == '\\')
                    {
                        pathStart = 1;
                    }

                    // With no further backslash, IndexOf returns -1 and the component runs to the
                    // end, e.g. "\A B (ab1)" gives relative path "\". For "\" alone, or a path
                    // starting "\\", the component would be empty, so the check below fails and
                    // the defaults stay.
                    int firstComponentEnd = i_path.IndexOf('\\', pathStart);
                    if (firstComponentEnd < pathStart)
                    {
                        firstComponentEnd = i_path.Length;
                    }

                    if (firstComponentEnd > pathStart)
                    {
                        string firstComponent = i_path.Substring(pathStart, firstComponentEnd - pathStart);
                        relativePath = i_path.Substring(firstComponentEnd);
                        if (string.IsNullOrEmpty(relativePath))
                        {
                            relativePath = @"\";
                        }

                        if (m_UniLib20VisibleLibraries.userAccount != null && IsMatch(firstComponent, m_UniLib20VisibleLibraries.userAccount))
                        {
                            type = "User";
                            ownerMemberId = m_UniLib20VisibleLibraries.userAccount.memberId;
                        }
                        else
                        {
                            if (m_UniLib20VisibleLibraries.parentAccounts != null)
                            {
                                foreach (UserAccount ua in m_UniLib20VisibleLibraries.parentAccounts)
                                {
                                    if (IsMatch(firstComponent, ua))
                                    {
                                        type = "Parent";
                                        ownerMemberId = ua.memberId;
                                        break;
                                    }
                                }
                            }

                            if (ownerMemberId == null && m_UniLib20VisibleLibraries.managedAccounts != null)
                            {
                                foreach (UserAccount ua in m_UniLib20VisibleLibraries.managedAccounts)
                                {
                                    if (IsMatch(firstComponent, ua))
                                    {
                                        type = "Managed";
                                        ownerMemberId = ua.memberId;
                                        break;
                                    }
                                }
                            }

                            if (showShared && 
                                ownerMemberId == null && 
                                m_UniLib20VisibleLibraries.sharedCollections != null && 
                                m_UniLib20VisibleLibraries.sharedCollections.collectionNames != null)
                            {
                                foreach (string collectionName in m_UniLib20VisibleLibraries.sharedCollections.collectionNames)
                                {
                                    if (firstComponent.Equals(collectionName, StringComparison.OrdinalIgnoreCase))
                                    {
                                        type = "Shared";
                                        ownerMemberId = m_UniLib20VisibleLibraries.sharedCollections.memberId;
                                        // For a shared collection, the owner is the collections'
                                        // common member id, so the collection name is put back in
                                        // front of the relative path in the server's spelling. For
                                        // example, "\science\lab.doc" matching "Science" becomes
                                        // "\Science\lab.doc".
                                        relativePath = @"\" + collectionName + relativePath;
                                        break;
                                    }
                                }
                            }
                        }

                        // Nothing is copied unless a match was found, so the node keeps both
                        // defaults or holds both resolved values.
                        if (ownerMemberId != null)
                        {
                            fileSystemNode.ownerMemberId = ownerMemberId;
                            fileSystemNode.relativePath = relativePath;
                        }
                    }
                }
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.CreateFileSystemNodeFromPath end. Path: {0} Type: {1} Owner: {2} RelPath: {3}", i_path, type, fileSystemNode.ownerMemberId, fileSystemNode.relativePath);
            return fileSystemNode;
        }

        /// <summary>
        /// Reads the value from the vendor key under HKLM\SOFTWARE, then from the Wow6432Node copy
        /// of the same key, and returns the first non-empty value or the default. If the first
        /// lookup throws, the exception is logged, the second location is not tried, and the
        /// default is returned.
        /// </summary>
        private string GetUniLibFileTransferUrl()
        {
            string result = string.Empty;
            const string registryValueName = @"FFULFTURL";

            try
            {
                // look in Local Machine for the 64 bit location
                var softwareKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(@"SOFTWARE\DALNELIO\Welnemex 3000\WebLic");
                if (softwareKey != null)
                {
                    var rawVal = softwareKey.GetValue(registryValueName);
                    if (rawVal != null)
                    {
                        result = rawVal.ToString();
                    }
                }

                if (string.IsNullOrEmpty(result))
                {
                    // look in Local Machine for the 32 bit location
                    softwareKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(@"SOFTWARE\Wow6432Node\DALNELIO\Welnemex 3000\WebLic");
                    if (softwareKey != null)
                    {
                        var rawVal = softwareKey.GetValue(registryValueName);
                        if (rawVal != null)
                        {
                            result = rawVal.ToString();
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                LogException(ex, "GetUniLibFileTransferUrl");
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.GetUniLibFileTransferUrl end. URL: {0}", string.IsNullOrEmpty(result) ? DEFAULT_UL20_FILE_TRANSFER_URL : result);

            return string.IsNullOrEmpty(result) ? DEFAULT_UL20_FILE_TRANSFER_URL : result;
        }

        /// <summary>
        /// Same two-location registry lookup as GetUniLibFileTransferUrl, applied to the service
        /// URL value.
        /// </summary>
        private string GetUniLibServiceUrl()
        {
            string result = string.Empty;
            const string registryValueName = @"FFULURL";

            try
            {
                // look in Local Machine for the 64 bit location
                var softwareKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(@"SOFTWARE\DALNELIO\Welnemex 3000\WebLic");
                if (softwareKey != null)
                {
                    var rawVal = softwareKey.GetValue(registryValueName);
                    if (rawVal != null)
                    {
                        result = rawVal.ToString();
                    }
                }

                if (string.IsNullOrEmpty(result))
                {
                    // look in Local Machine for the 32 bit location
                    softwareKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(@"SOFTWARE\Wow6432Node\DALNELIO\Welnemex 3000\WebLic");
                    if (softwareKey != null)
                    {
                        var rawVal = softwareKey.GetValue(registryValueName);
                        if (rawVal != null)
                        {
                            result = rawVal.ToString();
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                LogException(ex, "GetUniLibServiceUrl");
            }

            IxvaTec.Logging.Logger.LogInfo("DradeTec.GetUniLibServiceUrl end. URL: {0}", string.IsNullOrEmpty(result) ? DEFAULT_UL20_SERVICE_URL : result);

            return string.IsNullOrEmpty(result) ? DEFAULT_UL20_SERVICE_URL : result;
        }

        /// <summary>
        /// Adds the version, both URLs and the member id to the exception's Data before logging.
        /// Data.Add throws ArgumentException for a key already present, so an exception can pass
        /// through here only once, and callers' own keys must not reuse these names.
        /// </summary>
        private void LogException(Exception i_ex, string i_sender)
        {
            i_ex.Data.Add("ULVersion", "2.0");
            i_ex.Data.Add("FileTransferUrl", m_UniLibFileTransferUrl);
            i_ex.Data.Add("ServiceUrl", m_UniLibServiceUrl);
            i_ex.Data.Add("DistrictOrMemberID", AccessKey);
                
            IxvaTec.Logging.Logger.LogException(i_ex, i_sender);
        }

        /// <summary>
        /// Builds the folder name shown for an account. FirstLastUserName gives "First Last (user)",
        /// UserNameFirstLast gives "user (First Last)", and UserName or any other value gives just
        /// "user". IsMatch depends on this exact text, so changing a format also changes which
        /// paths resolve.
        /// </summary>
        private string FormatUserDirectory(UserAccount ua)
        {
            string result = null;
            switch (m_UserDirectoryFormat)
            {
                case LORNETIXUserDirectoryFormat.FirstLastUserName:
                    // string.Format turns null parts into empty text; e.g. firstName null,
                    // lastName "B" and username "ab1" give " B (ab1)". IsMatch formats the same
                    // way, so such names still resolve.
                    result = string.Format("{0} {1} ({2})", ua.firstName, ua.lastName, ua.username);
                    break;
                case LORNETIXUserDirectoryFormat.UserNameFirstLast:
                    result = string.Format("{0} ({1} {2})", ua.username, ua.firstName, ua.lastName);
                    break;
                case LORNETIXUserDirectoryFormat.UserName:
                default:
                    result = string.Format("{0}", ua.username);
                    break;
            };

            return result;
        }

        /// <summary>
        /// Names are matched by formatting the account the same way the directory listing shows it.
        /// A path built under one LORNETIXUserDirectoryFormat therefore only resolves on an accessor
        /// constructed with the same format. The comparison ignores case.
        /// </summary>
        private bool IsMatch(string formattedName, UserAccount ua)
        {
            return FormatUserDirectory(ua).Equals(formattedName, StringComparison.OrdinalIgnoreCase);
        }
        #endregion

        #region Dialog

        /// <summary>
        /// Closes the dialog and clears the reference first, which makes the zip and transfer
        /// progress handlers stop the running work. CancelAsync then sets CancellationPending,
        /// which BgWorker_DoGet and BgWorker_DoPut check after their work. mUserCancelled makes
        /// GetFile and PutFile return false whatever the worker reports.
        /// </summary>
        private void CancelBackgroundWorker()
        {
            if (m_StatusDlg != null)
            {
                m_StatusDlg.CloseFromError();
            }

            m_StatusDlg = null;
            m_BgWorker.CancelAsync();
            mUserCancelled = true;
            m_ErrorID = "UserCancel";
            m_ErrorMsg = "Operation cancelled at user request.";

        }

        #endregion
    }
}
