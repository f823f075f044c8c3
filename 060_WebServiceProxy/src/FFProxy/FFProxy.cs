using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.ServiceModel;
using IxvaTec;
using IxvaTec.Logging;

namespace WebServiceProxy.FFProxy
{
    /// <summary>
    /// IWebServiceApi over the FireflyEndpoint service. The URL given to the constructor is the
    /// place from which the service's own address is read; per-user data travels as client blobs
    /// (type, name, version, content) and its version numbers as client data.
    /// </summary>
    public class FFProxy : IWebServiceApi
    {
        private const string DEFAULT_FF_URL = "https://www.service.example/fireflyback/proxyurl";

        private const string BLOB_PREFERENCES = "Preferences";
        private const string BLOB_PAGEINFO = "PageInfo";
        private const string BLOB_LOCALPAGEINFO = "LocalPageInfo";
        private const string BLOB_WORDLIST = "WordList";
        private const string BLOB_OCRCORRECTIONS = "OCRCorrections";
        private const string BLOB_PRONUNCIATIONS = "Pronunciations";
        private const string BLOB_TOOLBARSET = "ToolbarSet";
        private const string BLOB_MODUITOOLBARSET = "ModUIToolbarSet";

        private FireflyEndpointClient m_Client;

        public FFProxy(string i_FFUrl)
        {
            FFUrl = i_FFUrl;
            try
            {
                using (WebClient wc = new WebClient())
                {
                    ServiceUrl = wc.DownloadString(i_FFUrl).Trim();
                }
                BasicHttpBinding binding = new BasicHttpBinding(ServiceUrl.StartsWith("https", StringComparison.OrdinalIgnoreCase) ? BasicHttpSecurityMode.Transport : BasicHttpSecurityMode.None);
                binding.MaxReceivedMessageSize = int.MaxValue;
                binding.ReaderQuotas.MaxArrayLength = int.MaxValue;
                binding.ReaderQuotas.MaxStringContentLength = int.MaxValue;
                m_Client = new FireflyEndpointClient(binding, new EndpointAddress(ServiceUrl));
            }
            catch (Exception ex)
            {
                ex.Data["FFUrl"] = i_FFUrl;
                Logger.LogException("FFProxy.FFProxy - no service address", ex);
            }
            Logger.LogInfo("FFProxy.FFProxy - FFUrl: {0} Service: {1}", i_FFUrl, ServiceUrl);
        }

        /// <summary>
        /// The URL from the registry value FFURL under SOFTWARE\DALNELIO\Welnemex 3000\WebLic (the
        /// 64-bit key first, then the 32-bit one), or the default when neither holds one.
        /// </summary>
        public static string GetProxyUrl()
        {
            string result = null;
            foreach (string keyName in new[] { @"SOFTWARE\DALNELIO\Welnemex 3000\WebLic", @"SOFTWARE\Wow6432Node\DALNELIO\Welnemex 3000\WebLic" })
            {
                try
                {
                    using (var key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(keyName))
                    {
                        object rawVal = key == null ? null : key.GetValue("FFURL");
                        if (rawVal != null && rawVal.ToString().Length > 0)
                        {
                            result = rawVal.ToString();
                            break;
                        }
                    }
                }
                catch (Exception ex)
                {
                    Logger.LogException("FFProxy.GetProxyUrl", ex);
                }
            }
            return result ?? DEFAULT_FF_URL;
        }

        public string FFUrl { get; private set; }

        public string ServiceUrl { get; private set; }

        public string SessionId { get; private set; }

        public string UserAgent { get; set; }

        public int MajorVersionNumber { get; set; }

        public int MinorVersionNumber { get; set; }

        public FireflyLoginType LoginType { get; private set; }

        private FireflyEndpointClient Client
        {
            get
            {
                if (m_Client == null)
                    throw new InvalidOperationException("No service address could be read from " + FFUrl);
                return m_Client;
            }
        }

        private T Stamp<T>(T i_Bean) where T : requestBean
        {
            i_Bean.sessionId = SessionId;
            i_Bean.userAgent = UserAgent;
            i_Bean.majorVersionNumber = MajorVersionNumber;
            i_Bean.minorVersionNumber = MinorVersionNumber;
            return i_Bean;
        }

        private static LORNETIXMessageType[] ToMessages(messageBean[] i_Errors)
        {
            return i_Errors == null ? null : i_Errors.Where(e => e != null).Select(e => new LORNETIXMessageType(e.description, e.code, LORNETIXMessageTypeEntityType.NA, e.entityId)).ToArray();
        }

        private static LORNETIXMessageType[] ToMessages(Exception i_Ex)
        {
            return new[] { new LORNETIXMessageType(i_Ex.Message, (int)WebProxyErrorCode.UnexpectedException, LORNETIXMessageTypeEntityType.NA, "0") };
        }

        private static bool Succeeded(string i_Call, responseBean i_Response)
        {
            if (i_Response != null && i_Response.success)
                return true;
            Logger.LogWarning("FFProxy.{0} - failed: {1}", i_Call, i_Response == null ? "no response" : new LORNETIXResponse(i_Response.requestId, i_Response.responseId, false, ToMessages(i_Response.errors)).ToString());
            return false;
        }

        private static int ProductCode(LORNETIXLoginRequestLicenseType i_LT)
        {
            switch (i_LT)
            {
                case LORNETIXLoginRequestLicenseType.ColorScan:
                    return (int)FireflyProductCode.K3000V12CO_WIN_WEB_MAINT;
                case LORNETIXLoginRequestLicenseType.BWScan:
                    return (int)FireflyProductCode.K3000V12BW_WIN_WEB_MAINT;
                default:
                    return (int)FireflyProductCode.K3000V12LS_WIN_WEB_MAINT;
            }
        }

        private LORNETIXLoginResponse ToLoginResponse(Func<loginResponseBean> i_Call)
        {
            LORNETIXLoginResponse response;
            try
            {
                loginResponseBean bean = i_Call();
                response = new LORNETIXLoginResponse(bean.requestId, bean.responseId, bean.success, ToMessages(bean.errors));
                if (bean.success)
                {
                    SessionId = bean.sessionId;
                    response.SessionId = bean.sessionId;
                    response.DistrictId = bean.districtId;
                    response.ReportingAllowed = bean.reportingAllowed;
                    response.useOfflineMode = bean.useOfflineMode;
                    response.offlineCredentialTimeToLiveHours = bean.offlineCredentialTimeToLiveHours;
                    response.LoginMessage = bean.loginMessage;
                    response.RequireShutdown = bean.requireShutdown;
                    if (bean.user != null)
                    {
                        LORNETIXRoleType role = bean.user.role == roleValues.STUDENT ? LORNETIXRoleType.Student : LORNETIXRoleType.Teacher;
                        response.User = new LORNETIXUser(bean.user.userId, bean.user.firstName, bean.user.lastName, bean.user.userName, bean.user.userName, null, bean.user.email, bean.user.active, role);
                        LoginType = role == LORNETIXRoleType.Student ? FireflyLoginType.Student : FireflyLoginType.Teacher;
                    }
                }
                else
                {
                    LoginType = FireflyLoginType.Failed;
                }
            }
            catch (Exception ex)
            {
                Logger.LogException("FFProxy.Login", ex);
                LoginType = FireflyLoginType.Failed;
                response = new LORNETIXLoginResponse(null, null, false, ToMessages(ex));
            }
            return response;
        }

        public LORNETIXLoginResponse Login(string i_User, string i_Password, LORNETIXLoginRequestLicenseType i_LT)
        {
            return ToLoginResponse(() => Client.Login(Stamp(new loginRequestBean { userName = i_User, password = i_Password, productCode = ProductCode(i_LT), machineId = LORNETIXUtilities.GetMachineUID() })));
        }

        public LORNETIXLoginResponse LoginSSO(LORNETIXLoginRequestLicenseType i_LT)
        {
            return ToLoginResponse(() => Client.LoginSSO(Stamp(new loginSSORequestBean { userName = Environment.UserName, domainName = Environment.UserDomainName, productCode = ProductCode(i_LT), machineId = LORNETIXUtilities.GetMachineUID() })));
        }

        public LORNETIXLoginResponse LoginDesktopSSOUser(LORNETIXLoginRequestLicenseType i_LT, int ssoTypeId, string tenantId, string ssoToken)
        {
            return ToLoginResponse(() => Client.LoginDesktopSSOUser(Stamp(new loginDesktopSSORequestBean { productCode = ProductCode(i_LT), ssoTypeId = ssoTypeId, tenantId = tenantId, ssoToken = ssoToken, machineId = LORNETIXUtilities.GetMachineUID() })));
        }

        public LORNETIXLoginResponse LoginDesktopSSOUserFromAuthToken(LORNETIXLoginRequestLicenseType i_LT, int ssoTypeId, string ssoToken)
        {
            return ToLoginResponse(() => Client.LoginDesktopSSOUserFromAuthToken(Stamp(new loginDesktopSSORequestBean { productCode = ProductCode(i_LT), ssoTypeId = ssoTypeId, ssoToken = ssoToken, machineId = LORNETIXUtilities.GetMachineUID() })));
        }

        public LORNETIXLogoutResponse Logout()
        {
            try
            {
                responseBean bean = Client.Logout(Stamp(new requestBean()));
                if (bean.success)
                    SessionId = null;
                return new LORNETIXLogoutResponse(bean.requestId, bean.responseId, bean.success, ToMessages(bean.errors));
            }
            catch (Exception ex)
            {
                Logger.LogException("FFProxy.Logout", ex);
                return new LORNETIXLogoutResponse(null, null, false, ToMessages(ex));
            }
        }

        public LORNETIXKeepAliveResponse KeepSessionAlive()
        {
            try
            {
                responseBean bean = Client.KeepSessionAlive(Stamp(new requestBean()));
                return new LORNETIXKeepAliveResponse(bean.requestId, bean.responseId, bean.success, ToMessages(bean.errors));
            }
            catch (Exception ex)
            {
                Logger.LogException("FFProxy.KeepSessionAlive", ex);
                return new LORNETIXKeepAliveResponse(null, null, false, ToMessages(ex));
            }
        }

        public LORNETIXTranslationResponse GetTranslation(string i_From, string i_To, string i_Text, string i_IP, string i_UserAgent)
        {
            try
            {
                translateRequestBean request = Stamp(new translateRequestBean { fromLanguage = i_From, toLanguage = i_To, text = i_Text, ipAddress = i_IP });
                request.userAgent = i_UserAgent;
                translateResponseBean bean = Client.GetTranslation(request);
                return new LORNETIXTranslationResponse(bean.requestId, bean.responseId, bean.success, ToMessages(bean.errors)) { Translation = bean.translation, DetectedLanguage = bean.detectedLanguage };
            }
            catch (Exception ex)
            {
                Logger.LogException("FFProxy.GetTranslation", ex);
                return new LORNETIXTranslationResponse(null, null, false, ToMessages(ex));
            }
        }

        /// <summary>
        /// (language id, language name) pairs; the list is empty when the call fails.
        /// </summary>
        public List<Tuple<string, string>> GetLanguages()
        {
            var result = new List<Tuple<string, string>>();
            try
            {
                languageResponseBean bean = Client.GetLanguages();
                if (Succeeded("GetLanguages", bean) && bean.languages != null)
                    result.AddRange(bean.languages.Select(l => Tuple.Create(l.languageId, l.languageName)));
            }
            catch (Exception ex)
            {
                Logger.LogException("FFProxy.GetLanguages", ex);
            }
            return result;
        }

        public bool LogDataPoints(List<List<string>> i_DPs)
        {
            return LogDataPoints(ProxyUtilities.ToLORNETIXLogDataPointArray(i_DPs));
        }

        public bool LogDataPoints(LORNETIXDataPoint[] i_DPs)
        {
            try
            {
                dataPointBean[] points = i_DPs.Select(dp => new dataPointBean { dataPointId = dp.DataPointID, action = dp.Action, arguments = dp.Arguments == null ? null : dp.Arguments.ToArray(), assignmentId = dp.AssignmentID, documentId = dp.DocumentID, time = dp.TheTime }).ToArray();
                return Succeeded("LogDataPoints", Client.LogDataPoints(Stamp(new logDataPointRequestBean { dataPoints = points })));
            }
            catch (Exception ex)
            {
                Logger.LogException("FFProxy.LogDataPoints", ex);
                return false;
            }
        }

        public bool LogClientUpdateDataPoint(LORNETIXClientUpdateDataPoint[] dataPoints)
        {
            try
            {
                clientUpdateBean[] updates = dataPoints.Select(dp => new clientUpdateBean
                {
                    entryId = dp.EntryId, osName = dp.OsName, osVersion = dp.OsVersion, osArchitecture = dp.OsArchitecture,
                    productName = dp.ProductName, productEdition = dp.ProductEdition, currentProductVersion = dp.CurrentProductVersion,
                    updatedProductVersion = dp.UpdatedProductVersion, productSerialNumber = dp.ProductSerialNumber,
                    startedDateTime = dp.StartedDateTime, completedDateTime = dp.CompletedDateTime,
                    failureReason = dp.FailureReason, additionalInformation = dp.AdditionalInformation
                }).ToArray();
                return Succeeded("LogClientUpdates", Client.LogClientUpdates(Stamp(new logClientUpdateRequestBean { clientUpdates = updates })));
            }
            catch (Exception ex)
            {
                Logger.LogException("FFProxy.LogClientUpdateDataPoint", ex);
                return false;
            }
        }

        #region Client blobs

        private clientDataBean[] FindData(string i_UserID, string i_Type, string i_Name)
        {
            findClientDataResponseBean bean = Client.FindClientData(Stamp(new findClientDataRequestBean { userId = i_UserID, dataType = i_Type, name = i_Name }));
            return Succeeded("FindClientData", bean) && bean.clientData != null ? bean.clientData : new clientDataBean[0];
        }

        private clientBlobBean FindBlob(string i_UserID, string i_Type, string i_Name)
        {
            findClientBlobResponseBean bean = Client.FindClientBlob(Stamp(new findClientBlobRequestBean { userId = i_UserID, blobType = i_Type, blobName = i_Name }));
            return Succeeded("FindClientBlob", bean) ? bean.clientBlob : null;
        }

        private bool SaveBlob(string i_UserID, clientBlobBean i_Blob)
        {
            return Succeeded("SaveClientBlob", Client.SaveClientBlob(Stamp(new saveClientBlobRequestBean { userId = i_UserID, clientBlob = i_Blob })));
        }

        /// <summary>
        /// The version the server holds for one blob; 0 when it holds none.
        /// </summary>
        private int ReadVersion(string i_UserID, string i_Type, string i_Name)
        {
            try
            {
                clientDataBean data = FindData(i_UserID, i_Type, i_Name).FirstOrDefault();
                return data == null ? 0 : data.versionNumber;
            }
            catch (Exception ex)
            {
                Logger.LogException("FFProxy.ReadVersion " + i_Type, ex);
                return 0;
            }
        }

        private List<string> ReadNames(string i_UserID, string i_Type)
        {
            try
            {
                return FindData(i_UserID, i_Type, null).Select(d => d.name).ToList();
            }
            catch (Exception ex)
            {
                Logger.LogException("FFProxy.ReadNames " + i_Type, ex);
                return new List<string>();
            }
        }

        /// <summary>
        /// Writes the blob's content to the file; false when the server has no such blob.
        /// </summary>
        private bool ReadBlob(string i_UserID, string i_Type, string i_Name, string i_FileName)
        {
            try
            {
                clientBlobBean blob = FindBlob(i_UserID, i_Type, i_Name);
                if (blob == null || blob.data == null)
                    return false;
                File.WriteAllBytes(i_FileName, blob.data);
                return true;
            }
            catch (Exception ex)
            {
                Logger.LogException("FFProxy.ReadBlob " + i_Type, ex);
                return false;
            }
        }

        private bool UpdateBlob(string i_UserID, string i_Type, string i_Name, string i_FileName)
        {
            try
            {
                return SaveBlob(i_UserID, new clientBlobBean { dataType = i_Type, name = i_Name, data = File.ReadAllBytes(i_FileName) });
            }
            catch (Exception ex)
            {
                Logger.LogException("FFProxy.UpdateBlob " + i_Type, ex);
                return false;
            }
        }

        private bool DeleteBlob(string i_UserID, string i_Type, string i_Name)
        {
            try
            {
                return SaveBlob(i_UserID, new clientBlobBean { dataType = i_Type, name = i_Name, deleted = true });
            }
            catch (Exception ex)
            {
                Logger.LogException("FFProxy.DeleteBlob " + i_Type, ex);
                return false;
            }
        }

        private bool RenameBlob(string i_UserID, string i_Type, string i_OldName, string i_NewName)
        {
            try
            {
                clientBlobBean blob = FindBlob(i_UserID, i_Type, i_OldName);
                return blob != null
                    && SaveBlob(i_UserID, new clientBlobBean { dataType = i_Type, name = i_NewName, data = blob.data })
                    && DeleteBlob(i_UserID, i_Type, i_OldName);
            }
            catch (Exception ex)
            {
                Logger.LogException("FFProxy.RenameBlob " + i_Type, ex);
                return false;
            }
        }

        #endregion

        public bool ReadPreferences(string UserID, string PreferencesFileName) { return ReadBlob(UserID, BLOB_PREFERENCES, BLOB_PREFERENCES, PreferencesFileName); }

        public int ReadPreferencesVersionNumber(string UserID) { return ReadVersion(UserID, BLOB_PREFERENCES, BLOB_PREFERENCES); }

        public bool UpdatePreferences(string UserID, string PreferencesFileName) { return UpdateBlob(UserID, BLOB_PREFERENCES, BLOB_PREFERENCES, PreferencesFileName); }

        public bool ReadPageInfo(string UserID, string PreferencesFileName) { return ReadBlob(UserID, BLOB_PAGEINFO, BLOB_PAGEINFO, PreferencesFileName); }

        public int ReadPageInfoVersionNumber(string UserID) { return ReadVersion(UserID, BLOB_PAGEINFO, BLOB_PAGEINFO); }

        public bool UpdatePageInfo(string UserID, string PreferencesFileName) { return UpdateBlob(UserID, BLOB_PAGEINFO, BLOB_PAGEINFO, PreferencesFileName); }

        public bool ReadLocalPageInfo(string UserID, string PreferencesFileName) { return ReadBlob(UserID, BLOB_LOCALPAGEINFO, BLOB_LOCALPAGEINFO, PreferencesFileName); }

        public int ReadLocalPageInfoVersionNumber(string UserID) { return ReadVersion(UserID, BLOB_LOCALPAGEINFO, BLOB_LOCALPAGEINFO); }

        public bool UpdateLocalPageInfo(string UserId, string PreferencesFileName) { return UpdateBlob(UserId, BLOB_LOCALPAGEINFO, BLOB_LOCALPAGEINFO, PreferencesFileName); }

        public bool ReadOCRCorrections(string UserID, string OCRCorrectionsFileName) { return ReadBlob(UserID, BLOB_OCRCORRECTIONS, BLOB_OCRCORRECTIONS, OCRCorrectionsFileName); }

        public int ReadOCRCorrectionsVersionNumber(string UserID) { return ReadVersion(UserID, BLOB_OCRCORRECTIONS, BLOB_OCRCORRECTIONS); }

        public bool UpdateOCRCorrections(string UserID, string OCRCorrectionsFileName) { return UpdateBlob(UserID, BLOB_OCRCORRECTIONS, BLOB_OCRCORRECTIONS, OCRCorrectionsFileName); }

        public List<string> ReadWordLists(string UserID) { return ReadNames(UserID, BLOB_WORDLIST); }

        public int ReadWordListVersionNumber(string UserID, string WordList) { return ReadVersion(UserID, BLOB_WORDLIST, WordList); }

        public bool ReadWordList(string UserID, string WordList, string WordListFileName) { return ReadBlob(UserID, BLOB_WORDLIST, WordList, WordListFileName); }

        public bool UpdateWordList(string UserID, string WordListFileName) { return UpdateBlob(UserID, BLOB_WORDLIST, ProxyUtilities.BlobNameFromPath(WordListFileName), WordListFileName); }

        public bool CreateWordList(string UserID, string WordListFileName) { return UpdateBlob(UserID, BLOB_WORDLIST, ProxyUtilities.BlobNameFromPath(WordListFileName), WordListFileName); }

        public bool DeleteWordList(string UserID, string WordListName) { return DeleteBlob(UserID, BLOB_WORDLIST, WordListName); }

        public bool RenameWordList(string UserID, string OldWordListName, string NewWordListName) { return RenameBlob(UserID, BLOB_WORDLIST, OldWordListName, NewWordListName); }

        /// <summary>
        /// The voice engines for which the server holds the user's pronunciations.
        /// </summary>
        public List<string> ReadVoiceEngines(string UserID)
        {
            try
            {
                voiceDataResponseBean bean = Client.GetVoiceList(Stamp(new voiceDataRequestBean { userId = UserID }));
                return Succeeded("GetVoiceList", bean) && bean.voices != null ? bean.voices.ToList() : new List<string>();
            }
            catch (Exception ex)
            {
                Logger.LogException("FFProxy.ReadVoiceEngines", ex);
                return new List<string>();
            }
        }

        public int ReadVoiceEngineVersionNumber(string UserID, string VoiceEngineName) { return ReadVersion(UserID, BLOB_PRONUNCIATIONS, VoiceEngineName); }

        public bool ReadPronunciations(string UserID, string VoiceEngineName, string VoiceEngineFileName) { return ReadBlob(UserID, BLOB_PRONUNCIATIONS, VoiceEngineName, VoiceEngineFileName); }

        public bool UpdatePronunciations(string UserID, string PronunciationsFileName) { return UpdateBlob(UserID, BLOB_PRONUNCIATIONS, ProxyUtilities.BlobNameFromPath(PronunciationsFileName), PronunciationsFileName); }

        public List<string> ReadToolbarSets(string SiteID) { return ReadNames(SiteID, BLOB_TOOLBARSET); }

        public bool ReadToolbarSet(string SiteID, string ToolbarSetName, string ToolbarSetFileName) { return ReadBlob(SiteID, BLOB_TOOLBARSET, ToolbarSetName, ToolbarSetFileName); }

        public bool CreateToolbarSet(string SiteID, string ToolbarSetName, string ToolbarSetFileName) { return UpdateBlob(SiteID, BLOB_TOOLBARSET, ToolbarSetName, ToolbarSetFileName); }

        public bool DeleteToolbarSet(string SiteID, string ToolbarSetName) { return DeleteBlob(SiteID, BLOB_TOOLBARSET, ToolbarSetName); }

        public List<string> ReadModUIToolbarSets(string i_UserID) { return ReadNames(i_UserID, BLOB_MODUITOOLBARSET); }

        public int ReadModUIToolbarSetVersionNumber(string i_UserID, string i_ModUIToolbarSet) { return ReadVersion(i_UserID, BLOB_MODUITOOLBARSET, i_ModUIToolbarSet); }

        public bool ReadModUIToolbarSet(string i_UserID, string i_ModUIToolbarSet, string i_ModUIToolbarSetFileName) { return ReadBlob(i_UserID, BLOB_MODUITOOLBARSET, i_ModUIToolbarSet, i_ModUIToolbarSetFileName); }

        public bool UpdateModUIToolbarSet(string i_UserID, string i_ModUIToolbarSetFileName) { return UpdateBlob(i_UserID, BLOB_MODUITOOLBARSET, ProxyUtilities.BlobNameFromPath(i_ModUIToolbarSetFileName), i_ModUIToolbarSetFileName); }

        public bool CreateModUIToolbarSet(string i_UserID, string i_ModUIToolbarSetFileName) { return UpdateBlob(i_UserID, BLOB_MODUITOOLBARSET, ProxyUtilities.BlobNameFromPath(i_ModUIToolbarSetFileName), i_ModUIToolbarSetFileName); }

        public bool DeleteModUIToolbarSet(string i_UserID, string i_ModUIToolbarSetName) { return DeleteBlob(i_UserID, BLOB_MODUITOOLBARSET, i_ModUIToolbarSetName); }

        public bool RenameModUIToolbarSet(string i_UserID, string i_OldModUIToolbarSetName, string i_NewModUIToolbarSetName) { return RenameBlob(i_UserID, BLOB_MODUITOOLBARSET, i_OldModUIToolbarSetName, i_NewModUIToolbarSetName); }

        public void Dispose()
        {
            if (m_Client != null)
            {
                try
                {
                    if (m_Client.State == CommunicationState.Faulted)
                        m_Client.Abort();
                    else
                        m_Client.Close();
                }
                catch (Exception)
                {
                    m_Client.Abort();
                }
                m_Client = null;
            }
        }
    }
}
