/*
 * Base for the typed responses, holding request and response ids, a success flag and an array of
 * LORNETIXMessageType entries. Derived responses chain their constructors here, and ToString lists
 * each entry in short form.
 */
using System.Text;

namespace IxvaTec
{
    public class LORNETIXResponse
    {
        public LORNETIXResponse()
            : this(null, null, false, null)
        {

        }
        public LORNETIXResponse(string requestId, string responseId, bool success, LORNETIXMessageType[] msgs)
        {
            RequestId = requestId;
            ResponseId = responseId;
            Success = success;
            // The array is stored by reference, and a null array is allowed.
            Errors = msgs;
        }

        public string RequestId { get; set; }

        public string ResponseId { get; set; }

        public bool Success { get; set; }

        public LORNETIXMessageType[] Errors { get; set; }

        public override string ToString()
        {
            StringBuilder s = new StringBuilder();
            s.AppendFormat (
                "RequestId: {0}"
                    + "\r\nResponseId: {1}"
                    + "\r\nSuccess: {2}"
                    + "\r\nErrors:",
                RequestId,
                ResponseId,
                Success
                );
            // A null array prints a "None" line. An empty array prints nothing after "Errors:",
            // because the loop runs zero times.
            if (Errors != null)
            {
				foreach (LORNETIXMessageType msg in Errors)
                {
					s.AppendFormat ("\r\n\t{0}", msg.ToShortString());
                }
            }
            else
            {
                s.AppendFormat ("\r\n\tNone"); 
            }
            return s.ToString();
        }
    }
}
