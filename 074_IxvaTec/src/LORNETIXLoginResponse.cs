/*
 * Extends LORNETIXResponse with the result of a login: session and district ids, the user, UI and
 * offline options, an optional message, and a set of per-feature enabled flags. Every feature flag
 * starts out true, whichever constructor is used. ToString prints the key login fields followed by
 * the base request, success and error text.
 */
using System.Text;

namespace IxvaTec
{
	public class LORNETIXLoginResponse : LORNETIXResponse
	{
        public LORNETIXLoginResponse()
            : this(null, null, false, null)
        {

        }
        public LORNETIXLoginResponse(string requestId, string responseId, bool success, LORNETIXMessageType[] msgs)
            : base(requestId, responseId, success, msgs)
		{
			// Both constructors reach this call, because the parameterless one chains to the full
			// one. Any feature flag the caller never sets therefore reads as enabled.
			InitializeFeatureLocks();
		}

		public string SessionId { get; set; }

		public LORNETIXUser User { get; set; }

		public string DistrictId { get; set; }

		public bool ReportingAllowed { get; set; }

		/// <summary>
		/// Has no setter and returns false every time, so callers cannot switch it on.
		/// </summary>
		public bool useClassicUI { get { return false; } }

		public bool useOfflineMode { get; set; }

		/// <summary>
		/// Stored as a short, so the largest number of hours it can hold is 32767.
		/// </summary>
		public short offlineCredentialTimeToLiveHours { get; set; }

		public bool allowNewTBCustomization { get; set; }

		public bool useBibliographyTool { get; set; }

		public bool UseSpeechToText { get; set; }

		public string LoginMessage { get; set; }

		public bool RequireShutdown { get; set; }

		#region Feature Locks

		public bool UserFeatureLocksEnabled { get; set; }

		public bool DictionaryEnabled { get; set; }

		public bool SynonymsEnabled { get; set; }

		public bool SyllablesEnabled { get; set; }

		public bool ReadingEnabled { get; set; }

		public bool SpellCheckEnabled { get; set; }

		public bool TranslationEnabled { get; set; }

		public bool WordPredictionEnabled { get; set; }

		public bool GoogleDriveEnabled { get; set; }

		public bool BrainstormEnabled { get; set; }

		public bool OutlineEnabled { get; set; }

		public bool LocalDriveEnabled { get; set; }

		public bool EditBubbleNotesEnabled { get; set; }

		public bool BubbleNotesAudibleReadingEnabled { get; set; }

		public bool SpeechToTextEnabled { get; set; }

		public bool EditUnderlyingTextEnabled { get; set; }

		public bool ZoneEditingEnabled { get; set; }

		#endregion

		private void InitializeFeatureLocks()
		{
			UserFeatureLocksEnabled = true;
			DictionaryEnabled = true;
			SynonymsEnabled = true;
			SyllablesEnabled = true;
			ReadingEnabled = true;
			SpellCheckEnabled = true;
			TranslationEnabled = true;
			WordPredictionEnabled = true;
			GoogleDriveEnabled = true;
			BrainstormEnabled = true;
			OutlineEnabled = true;
			LocalDriveEnabled = true;
			EditBubbleNotesEnabled = true;
			BubbleNotesAudibleReadingEnabled = true;
			SpeechToTextEnabled = true;
			EditUnderlyingTextEnabled = true;
			ZoneEditingEnabled = true;
		}

		/// <summary>
		/// A null User or DistrictId prints as "*** null ***", while a null SessionId prints as
		/// empty text. The user's password is masked by LORNETIXUser.ToString, and the base
		/// response text follows on its own line.
		/// </summary>
		public override string ToString()
		{
			StringBuilder s = new StringBuilder();
			s.AppendFormat (
				"\r\nUser: {0}"
					+ "\r\nDistrictId: {1}"
					+ "\r\nReportingAllowed: {2}"
					+ "\r\nSessionId: {3}"
					+ "\r\n{4}"
					+ "\r\n",
				(User != null ? User.ToString () : "*** null ***"),
				(DistrictId ?? "*** null ***"),
				ReportingAllowed,
				SessionId,
				base.ToString ()
				);
			return s.ToString ();
		}
	}
}
