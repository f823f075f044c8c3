/*
 * A LORNETIXResponse that also carries the translated text and the language detected for the
 * input.
 */
namespace IxvaTec
{
	public class LORNETIXTranslationResponse : LORNETIXResponse
	{
		public LORNETIXTranslationResponse()
			: this (null, null, false, null)
		{

		}

        public LORNETIXTranslationResponse(string requestId, string responseId, bool success, LORNETIXMessageType[] msgs)
            : base(requestId, responseId, success, msgs)
		{

		}

		public string Translation { get; set; }

		public string DetectedLanguage { get; set; }
	}
}
