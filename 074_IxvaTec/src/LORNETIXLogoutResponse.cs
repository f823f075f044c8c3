/*
 * Marks a LORNETIXResponse as a logout response; it adds no fields, and the parameterless
 * constructor passes null ids, false and no messages.
 */
namespace IxvaTec
{
    public class LORNETIXLogoutResponse : LORNETIXResponse
    {
        public LORNETIXLogoutResponse()
            : this(null, null, false, null)
        {

        }

        public LORNETIXLogoutResponse(string requestId, string responseId, bool success, LORNETIXMessageType[] msgs)
            : base (requestId, responseId, success, msgs)
        {

        }
    }
}
