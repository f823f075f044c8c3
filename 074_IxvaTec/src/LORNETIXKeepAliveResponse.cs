/*
 * Marks a LORNETIXResponse as a keep-alive response without adding any fields.
 */
namespace IxvaTec
{
	public class LORNETIXKeepAliveResponse : LORNETIXResponse
	{
		public LORNETIXKeepAliveResponse()
			: this (null, null, false, null)
		{

		}

		public LORNETIXKeepAliveResponse(string requestId, string responseId, bool success, LORNETIXMessageType[] msgs)
			: base (requestId, responseId, success, msgs)
		{

		}

	}
}
