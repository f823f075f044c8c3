/*
 * Declares a disposable client contract for a remote service session: login calls (password, SSO
 * or SSO token) return login responses, and KeepSessionAlive and Logout act on the session that
 * SessionId exposes. Most other calls pair a user or site ID with an item name or local file name
 * and report success as a bool. Matching VersionNumber calls return an int, and the plural Read
 * calls return lists of names.
 */
using System;
using System.Collections.Generic;
using IxvaTec;

namespace WebServiceProxy
{
    /// <summary>
    /// NoError and UnexpectedException take the implicit values 0 and 1, while the other members
    /// are pinned to 200, 203 and 206, so casting the number 206 yields SessionHasExpired.
    /// </summary>
    public enum WebProxyErrorCode
    {
        NoError,
        UnexpectedException,
        InvalidUserOrPassword = 200,
        InvalidLicenseType = 203,
        SessionHasExpired = 206            
    }

    /// <summary>
    /// Inherits IDisposable, so instances can be placed in a using block.
    /// </summary>
    public interface IWebServiceApi : IDisposable
    {            
        string SessionId { get; }

        string UserAgent { get; set; }

        /// <summary>
        /// The version numbers are settable, unlike the read-only SessionId.
        /// </summary>
        int MajorVersionNumber { get; set; }

        int MinorVersionNumber { get; set; }

        bool CreateToolbarSet(string SiteID, string ToolbarSetName, string ToolbarSetFileName);

        bool CreateWordList(string UserID, string WordListFileName);

        bool DeleteToolbarSet(string SiteID, string ToolbarSetName);

        bool DeleteWordList(string UserID, string WordListName);

        LORNETIXKeepAliveResponse KeepSessionAlive();

        /// <summary>
        /// In this overload each data point is a list of strings; the next overload takes typed
        /// data point objects.
        /// </summary>
        bool LogDataPoints(List<List<string>> i_DPs);

        bool LogDataPoints(LORNETIXDataPoint[] i_DPs);

        /// <summary>
        /// Unlike LoginDesktopSSOUserFromAuthToken below, this overload also takes a tenant ID.
        /// </summary>
        LORNETIXLoginResponse LoginDesktopSSOUser(LORNETIXLoginRequestLicenseType i_LT, int ssoTypeId, string tenantId, string ssoToken);

        LORNETIXLoginResponse LoginDesktopSSOUserFromAuthToken(LORNETIXLoginRequestLicenseType i_LT, int ssoTypeId, string ssoToken);

        bool LogClientUpdateDataPoint(LORNETIXClientUpdateDataPoint[] dataPoints);

        LORNETIXLoginResponse LoginSSO(LORNETIXLoginRequestLicenseType i_LT);

        LORNETIXLoginResponse Login(string i_User, string i_Password, LORNETIXLoginRequestLicenseType i_LT);

        LORNETIXLogoutResponse Logout();

        bool ReadOCRCorrections(string UserID, string OCRCorrectionsFileName);

        int ReadOCRCorrectionsVersionNumber(string UserID);

        bool ReadPageInfo(string UserID, string PreferencesFileName);

        /// <summary>
        /// The Local variants take the same parameters as ReadPageInfo and UpdatePageInfo.
        /// </summary>
        bool ReadLocalPageInfo(string UserID, string PreferencesFileName);

        int ReadPageInfoVersionNumber(string UserID);

        int ReadLocalPageInfoVersionNumber(string UserID);

        bool ReadPreferences(string UserID, string PreferencesFileName);

        int ReadPreferencesVersionNumber(string UserID);

        bool ReadPronunciations(string UserID, string VoiceEngineName, string VoiceEngineFileName);

        bool ReadToolbarSet(string SiteID, string ToolbarSetName, string ToolbarSetFileName);

        List<string> ReadToolbarSets(string SiteID);

        List<string> ReadVoiceEngines(string UserID);

        int ReadVoiceEngineVersionNumber(string UserID, string VoiceEngineName);

        bool ReadWordList(string UserID, string WordList, string WordListFileName);

        List<string> ReadWordLists(string UserID);

        int ReadWordListVersionNumber(string UserID, string WordList);

        bool RenameWordList(string UserID, string OldWordListName, string NewWordListName);

        bool UpdateOCRCorrections(string UserID, string OCRCorrectionsFileName);

        bool UpdatePageInfo(string UserID, string PreferencesFileName);

        bool UpdateLocalPageInfo(string UserId, string PreferencesFileName);

        bool UpdatePreferences(string UserID, string PreferencesFileName);

        bool UpdatePronunciations(string UserID, string PronunciationsFileName);

        bool UpdateWordList(string UserID, string WordListFileName);

        /// <summary>
        /// Mod UI toolbar sets are keyed by user ID, while the toolbar set calls above take a site
        /// ID, and creating one takes only a file name with no separate set name.
        /// </summary>
        bool CreateModUIToolbarSet(string i_UserID, string i_ModUIToolbarSetFileName);

        bool DeleteModUIToolbarSet(string i_UserID, string i_ModUIToolbarSetName);

        List<string> ReadModUIToolbarSets(string i_UserID);

        int ReadModUIToolbarSetVersionNumber(string i_UserID, string i_ModUIToolbarSet);

        bool ReadModUIToolbarSet(string i_UserID, string i_ModUIToolbarSet, string i_ModUIToolbarSetFileName);

        bool RenameModUIToolbarSet(string i_UserID, string i_OldModUIToolbarSetName, string i_NewModUIToolbarSetName);

        bool UpdateModUIToolbarSet(string i_UserID, string i_ModUIToolbarSetFileName);
    }
}
