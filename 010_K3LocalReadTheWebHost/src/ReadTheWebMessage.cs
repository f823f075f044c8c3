using System;
using System.Collections.Generic;
using System.Linq;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;

namespace K3LocalReadTheWebHost
{
    public enum MessageAction
    {
        // Fallback when the wtw:// protocol does not specify a known action.
        Unsupported,

        // Actions Requested By the Client
        Authenticate,
        GetAuthenticationMethod,
        GetApiInfo,
        Cancel,
        GetDefinition, //Only Supported in V2 but sent to all K3000s
        GetSpeech,

    }

    public enum MessageEvent
    {
        // Fallback when the wtw:// protocol does not specify a known event.
        Unsupported,

        // Events Sent To the Client
        AuthChanged
    }

    /// <summary>
    /// Values returned in actual messages correspond to the names, not these respective numeric values
    /// </summary>
    public enum RtwAuthenticationMethod
    {
        NONE = 0,
        USERNAME_AND_PASSWORD,
        USERNAME
    }

    /// <summary>
    /// Generic Message structure for messages exchanged between the open source
    /// Read-The-Web extension and Welnemex 3000.
    /// 
    /// The structure of a request or a response is a JSON formatted string with the following
    /// fields:
    /// 
    /// Request Message Fields:
    ///     msgId (string) - A unique identifier for the message
    ///     action (string) - An action supported by the receiver of the message.
    ///                       A listing of supported actions is available in the assembly.
    ///     data (JSON body) - The body of the information to be transmitted typically
    ///                        supplimenting the action.
    /// 
    /// Event Message Fields:
    /// 
    /// Response Message Fields:
    ///     msgId (string) - The unique ID from the request.
    ///     error (JSON body) - The error information
    ///         code (number >0) - Error code identified as < 100
    ///         msg (string) - Message explaining the error.
    ///     hasMore (bool) - Indicates if the full message has been sent or if
    ///                      multiple chunks will be sent.
    ///     data (JSON body) - Body of response, dependent on the action being responded to.
    /// 
    /// See the readthewebjsonprotocol.md document in the assembly for more specifics
    /// on the protocol.
    /// 
    /// This class serves as a structure around such a message making it easier
    /// to read and write individual properties of the message.
    /// </summary>
    public class ReadTheWebMessage
    {
        /// <summary>
        /// jo holds the parsed or built JSON. data holds a pending body that ToString,
        /// GenerateResponse and GenerateEvent turn into the "data" field. An errorCode of 0 means
        /// no error.
        /// </summary>
        private JObject jo;
        private int errorCode;
        private string errorMsg;
        private object data;
        /// <summary>
        /// Cuepoints collect across AddAudioCuepoint calls and are read only when SetAudioData
        /// builds the body. Reset does not clear them.
        /// </summary>
        private List<JObject> _audioCuepointData = new List<JObject>();

        /// <summary>
        /// Construct an empty message.
        /// Useful when you need to send an error without referencing an 
        /// original message (e.g. JSON parsing failure?)
        /// </summary>
        public ReadTheWebMessage() => jo = new JObject();

        /// <summary>
        /// Create a message from a string containing properly 
        /// formatted JSON
        /// </summary>
        /// <param name="source">JSON Formatted string</param>
        public ReadTheWebMessage(string source)
        {
            jo = new JObject();
            // A null or empty source gives an empty message instead of the exception Update would
            // throw.
            if (string.IsNullOrEmpty(source))
            {
                return;
            }

            Update(source);
        }

        /// <summary>
        /// Update the message with a string containing properly 
        /// formatted JSON
        /// </summary>
        /// <param name="source">JSON Formatted string</param>
        public void Update(string source)
        {
            if( string.IsNullOrEmpty( source ) )
            {            
                throw new ArgumentException("The update source string can not be null or blank.", "source");
            }
            // Reset runs before parsing, so malformed JSON, which makes JsonConvert throw, still
            // leaves the old content, data and error cleared.
            Reset();

            var msg = JsonConvert.DeserializeObject<JObject>(source);
            // The JSON literal null deserializes to null, and the message then stays empty.
            if (msg != null)
            {
                jo = msg;
            }
        }

        /// <summary>
        /// Reset the existing message - clears any errors, 
        /// removes existing JSON body(jo)
        /// </summary>
        public void Reset()
        {
            jo = new JObject();
            data = null;
            errorCode = 0;
            errorMsg = string.Empty;
        }

        #region External Properties

        public string messageId
        {
            set { jo["msgId"] = value; }
            get
            {
                // A missing msgId reads as an empty string rather than null, and the validator
                // tests it with IsNullOrEmpty.
                return jo["msgId"] != null ?
                    jo["msgId"].Value<string>() : string.Empty;
            }
        }

        public string action
        {
            set { jo["action"] = value; }
            get
            {
                return jo["action"] != null ?
                    jo["action"].Value<string>() : string.Empty;
            }
        }

        public string eventId
        {
            set { jo["event"] = value; }
            get
            {
                return jo["event"] != null ?
                    jo["event"].Value<string>() : string.Empty;
            }
        }

        public MessageAction messageAction
        {
            get
            {
                // TryParse sets ma to the enum default on failure, so the fallback works only
                // because Unsupported is the first member, value 0, in both enums.
                MessageAction ma = MessageAction.Unsupported;
                Enum.TryParse(action, out ma);
                return ma;
            }
        }

        public MessageEvent messageEvent
        {
            get
            {
                MessageEvent me = MessageEvent.Unsupported;
                Enum.TryParse(eventId, out me);
                return me;
            }
        }
        #endregion

        public bool HasError
        {
            get
            {
                // An error in incoming JSON is copied into errorCode and errorMsg on first access.
                // A locally set nonzero code takes precedence. A code that does not parse leaves
                // errorCode at 0, so no error is reported.
                if (errorCode == 0 && jo["error"] != null)
                {
                    int.TryParse(jo["error"]["code"].ToString(), out errorCode);
                    errorMsg = jo["error"]["msg"].ToString();
                }
                return errorCode > 0;
            }
        }

        public int ErrorCode { get { return errorCode; } }

        public string ErrorMessage { get { return errorMsg; } }

        /// <summary>
        /// Returns the token under data.fieldName, or null when data or the field is absent. For
        /// AuthChanged events, a field missing at data level is looked up under data.authInfo, so
        /// "licenseType" is found in {"data":{"authInfo":{"licenseType":...}}}.
        /// </summary>
        public object GetRequestDataField(string fieldName)
        {
            object result = null;
            if (jo["data"] == null) result = null;
            else
            {
                result = jo["data"][fieldName];
                if( result == null 
                     && messageEvent == MessageEvent.AuthChanged 
                     && messageEvent == MessageEvent.AuthChanged )
                    result = jo["data"]["authInfo"] == null ? null : jo["data"]["authInfo"][fieldName];
            }

            return result;
        }

        /// <summary>
        /// Ensure the message request action/event is supported and includes 
        /// the minimal, appropriate data.  If not, then set the error to
        /// identify the problem.
        /// </summary>
        /// <returns>True if the message is valid, otherwise false</returns>
        public bool ValidateMessage()
        {
            return ReadTheWebMessageValidator.ValidateMessage(this);
        }

        public int GetRequestedApiVersion()
        {
            // A missing or non-numeric apiVersion yields 0, which the validator rejects; "2" gives
            // 2 and "v2" gives 0.
            object versionObj = GetRequestDataField("apiVersion");
            int outputApiVersion = 0;
            if( versionObj != null )
            {
                int.TryParse( versionObj.ToString(), out outputApiVersion );
            }

            return outputApiVersion;
        }

        /// <summary>
        /// Set the data body of the message, this will replace any existing data.
        /// </summary>
        /// <param name="data">an object to send as the data body</param>
        public void SetData(object data)
        {
            // Removing the old "data" field lets ToString and InjectDataIntoJson build it from the
            // new body.
            this.data = data;
            if (jo["data"] != null)
                jo.Remove("data");
        }

        public string ToLogString()
        {
            string logString = string.Empty;
            // Error messages are logged as the generated response, which carries only msgId,
            // action and error.
            if (HasError == true)
            {
                logString = GenerateResponse().ToString(Formatting.None);
            }
            else
            {
                logString = ToString();
                // The password is masked on a deep copy, so the live message keeps the real value.
                if (jo["data"] is JObject && jo["data"]["password"] != null)
                {
                    var masked = (JObject)jo.DeepClone();
                    masked["data"]["password"] = "***";
                    logString = masked.ToString(Formatting.None);
                }
            }

            return logString;
        }

        /// <summary>
        /// Returns the string representation of the message as a JSON Array
        /// {...} - formatted correctly.
        /// </summary>
        /// <returns>JSON formatted string</returns>
        public override string ToString()
        {
            // Pending data is written into jo once and then cleared, so later calls return the
            // same JSON until SetData is called again.
            if (jo["data"] == null && data != null)
            {
                jo.Add("data", JObject.FromObject(data));
                data = null;
            }

            return jo.ToString(Formatting.None);
        }

        #region Authentication Change event

        /// <summary>
        /// authInfo is sent only when authenticated. defaultVoice and defaultDictionary go at the
        /// top level of data beside authInfo, not inside it.
        /// </summary>
        public void SetAuthChangedData(bool authenticated, string licenseType, string displayName,
            IEnumerable<RtwVoiceData> availableVoices, string defaultVoice,
            IEnumerable<string> availableDictionaries, string defaultDictionary,
            IEnumerable<string> userFeatureLocks, int processId = -1)
        {
            var row = new JObject();
            row.Add("authenticated", authenticated);
            if (authenticated)
            {
                var authInfo = new JObject();
                authInfo.Add("licenseType", licenseType);
                // A null display name is sent as an empty string, so the field is always present.
                authInfo.Add("displayName", string.IsNullOrEmpty(displayName) ? "" : displayName);

                authInfo.Add("voices", GenerateVoiceJsonData(availableVoices));

                if (!string.IsNullOrEmpty(defaultVoice))
                    row.Add("defaultVoice", defaultVoice);

                authInfo.Add("dictionaries", JArray.FromObject(availableDictionaries));

                if (!string.IsNullOrEmpty(defaultDictionary))
                    row.Add("defaultDictionary", defaultDictionary);

                authInfo.Add("userFeatureLocks", JArray.FromObject(userFeatureLocks));

                // processId is -1 when the caller gives none. CleanMessageForWebExtensionResponse
                // removes it.
                authInfo.Add("processId", processId);

                row.Add("authInfo", authInfo);
            }
            SetData(row);

        }
        #endregion

        #region GetAuthenticationMethod Command
        /// <summary>
        /// Same fields as the AuthChanged body, but flat in data, with no authenticated flag and no
        /// authInfo wrapper.
        /// </summary>
        public void SetAuthenticationData(
            string licenseType, string displayName,
            IEnumerable<RtwVoiceData> availableVoices, string defaultVoice,
            IEnumerable<string> availableDictionaries, string defaultDictionary,
            IEnumerable<string> userFeatureLocks, int processId = -1)
        {
            var row = new JObject();

            row.Add("licenseType", licenseType);
            row.Add("displayName", string.IsNullOrEmpty(displayName) ? "" : displayName);

            row.Add("voices", GenerateVoiceJsonData(availableVoices));

            if (!string.IsNullOrEmpty(defaultVoice))
                row.Add("defaultVoice", defaultVoice);

            row.Add("dictionaries", JArray.FromObject(availableDictionaries));

            if (!string.IsNullOrEmpty(defaultDictionary))
                row.Add("defaultDictionary", defaultDictionary);

            row.Add("userFeatureLocks", JArray.FromObject(userFeatureLocks));

            row.Add("processId", processId);

            SetData(row);
        }

        /// <summary>
        /// Only name, rate range and language are sent for each voice, in the given order.
        /// </summary>
        private JArray GenerateVoiceJsonData(IEnumerable<RtwVoiceData> availableVoices)
        {
            var voiceArray = new JArray();
            foreach (var voice in availableVoices)
            {
                var row = JObject.FromObject(new
                {
                    name = voice.Name,
                    minRate = voice.MinRate,
                    maxRate = voice.MaxRate,
                    language = voice.Language
                });
                voiceArray.Add(row);
            }
            return voiceArray;
        }
        #endregion

        #region GetSpeech Command

        /// <summary>
        /// The property names timeMs, position and count come from the parameter names, so renaming
        /// a parameter changes the JSON.
        /// </summary>
        public void AddAudioCuepoint(int timeMs, int position, int count)
        {
            var cp = JObject.FromObject(
                new
                {
                    timeMs,
                    position,
                    count
                });
            _audioCuepointData.Add(cp);
        }

        /// <summary>
        /// Call this after every AddAudioCuepoint; cuepoints added later are not in this body.
        /// </summary>
        public void SetAudioData(string base64Audio, string format)
        {
            var row = new JObject();
            row.Add("base64Audio", base64Audio);
            row.Add("format", format);
            row.Add("cuepoints", JArray.FromObject(_audioCuepointData));
            SetData(row);
        }

        #endregion

        /// <summary>
        /// Set the error information, this should only be used for responses, not for 
        /// requests
        /// </summary>
        /// <param name="code">Error code</param>
        /// <param name="message">The message string.</param>
        public void SetError(int code, string message)
        {
            // HasError reports only codes above 0.
            errorCode = code;
            errorMsg = message;
        }

        /// <summary>
        /// Removes the action, and processId, which is looked for in data.authInfo first and then
        /// in data itself.
        /// </summary>
        internal void CleanMessageForWebExtensionResponse()
        {
            jo.Remove("action");
            if (GetRequestDataField("processId") != null)
            {
                JObject data = (JObject)jo["data"]["authInfo"];
                if (data == null)
                {
                    data = (JObject)jo["data"];
                }

                if (data != null)
                {
                    data.Remove("processId");
                }
            }
        }

        /// <summary>
        /// Only AuthChanged produces an event; any other id returns null. With no pending data the
        /// event carries error 100 instead of data.
        /// </summary>
        public JObject GenerateEvent(MessageEvent eventId)
        {
            if (MessageEvent.AuthChanged != eventId) return null;

            var row = new JObject();
            row.Add("event", eventId.ToString());
            InjectDataIntoJson(row);
            return row;
        }

        /// <summary>
        /// Generate the response message for this request.
        /// </summary>
        /// <returns>JSON object for transmitting, or null if there is no response data.</returns>
        public JObject GenerateResponse()
        {
            // If data != to null, then this is session/ mode messaging pattern implemented at some point
            if (!HasError && data == null && jo["data"] != null)
            {
                // The same JObject is returned, not a copy, so changes to the result change this
                // message.
                return jo;
            }
                
            // Otherwise the reply is rebuilt from msgId, action and either the pending data or an
            // error.
            var row = new JObject();
            row.Add("msgId", messageId);
                
            if (!string.IsNullOrEmpty(action))
                row.Add("action", action);

            InjectDataIntoJson(row);

            return row;
        }

        /// <summary>
        /// Each chunk carries msgId, hasMore and a slice of the serialized data text. Joining the
        /// slices in order gives back that text. Error replies go out as a single message.
        /// </summary>
        public List<JObject> GeneratedChunkedResponse(int maxChunkSize)
        {
            var jsonList = new List<JObject>();

            var jsonMsg = GenerateResponse();
            if (HasError)
            {
                jsonList.Add(GenerateResponse());
                return jsonList;
            }

            // JToken.ToString() is indented by default, so the chunked text includes line breaks
            // and indentation.
            var data = jsonMsg["data"].ToString();
            //compute header length - thiw will be msgId + parts of the JSON (braces, quotes, colon, comma)
            // + hasMore : true or falseleast one with open and closed braces, a key and its value for msgId,
            var headerSize = jsonMsg.ToString().Length - data.Length + " hasMore: false ".Length;
            // If the whole response is 2,200 characters and data is 2,000, headerSize is 200 + 16
            // = 216. With maxChunkSize 1,024 each full chunk holds 808 data characters.
            var dataChunkSize = maxChunkSize - headerSize;

            var dataOffset = 0;

            bool hasMore = true;
            while (hasMore)
            {
                // A full slice is taken while the remainder exceeds dataChunkSize. In the
                // example, 2,000 splits into 808, 808 and 384.
                var chunkData = (data.Length - dataOffset) > dataChunkSize
                    ? data.Substring(dataOffset, dataChunkSize)
                    : data.Substring(dataOffset);

                dataOffset += chunkData.Length;
                // hasMore is false only on the last chunk.
                hasMore = dataOffset < data.Length;

                var jo = new JObject();
                jo.Add("msgId", messageId);
                jo.Add("hasMore", hasMore);
                jo.Add("data", chunkData);

                jsonList.Add(jo);
            }
            return jsonList;
        }

        private void InjectDataIntoJson(JObject jo)
        {
            // Missing data on a message with no error becomes error 100, so the generated JSON
            // carries either data or error.
            if( HasError == false )
            {
                if( data != null )
                {
                    jo.Add("data", JObject.FromObject(data));
                }
                else
                {
                    SetError(100, "No response or event data is available!");
                }
            }

            if (HasError == true)
            {
                var status = JObject.FromObject(new
                {
                    code = errorCode,
                    msg = errorMsg
                });

                jo.Add("error", status);
            }
            
        }
    }

    /// <summary>
    /// Helper/ utility class for validating DALNELIO JSON messages
    /// </summary>
    internal static class ReadTheWebMessageValidator
    {
        /// <summary>
        /// Ensure incoming message from client is structured well
        /// </summary>
        public static bool ValidateMessage(ReadTheWebMessage msg)
        {
            var isValid = false;

            // Event checks run only when the action is unsupported. A message with a supported
            // action is validated as an action even if it also names an event.
            if (msg.messageAction == MessageAction.Unsupported &&
                msg.messageEvent == MessageEvent.Unsupported)
            {
                msg.SetError(210, "Message contains both unsupported action and event - invalid message.");
                return isValid;
            }

            // The validator sets no error code when event validation fails.
            isValid = msg.messageAction == MessageAction.Unsupported ? ValidateEventMessage(msg) :
                ValidateActionMessage(msg);
            return isValid;
        }

        #region Event Evaluation

        private static bool ValidateEventMessage(ReadTheWebMessage msg)
        {
            var isValid = false;
            if (string.IsNullOrEmpty(msg.eventId))
            {
                msg.SetError(220, "Empty event id in request.");
            }
            else
            {
                switch (msg.messageEvent)
                {
                    case MessageEvent.AuthChanged:
                        // These checks rely on the authInfo fallback in GetRequestDataField, so
                        // licenseType, displayName, voices and dictionaries may sit inside
                        // authInfo. An event without authInfo fails.
                        isValid = msg.GetRequestDataField("authenticated") != null;
                        isValid = isValid && (msg.GetRequestDataField("authInfo") != null);
                        isValid = isValid && (msg.GetRequestDataField("licenseType") != null);
                        isValid = isValid && (msg.GetRequestDataField("displayName") != null);
                        isValid = isValid && (msg.GetRequestDataField("voices") != null);
                        isValid = isValid && (msg.GetRequestDataField("dictionaries") != null);
                        break;
                    default:
                        break;
                }
            }
            return isValid;
        }
        #endregion

        #region Command Message Validation

        private static bool ValidateActionMessage(ReadTheWebMessage msg)
        {
            var isValid = false;
            // msgId is required for actions but not for events.
            if (string.IsNullOrEmpty(msg.messageId))
            {
                msg.SetError(230, "No message ID in request.");
            }
            else if (string.IsNullOrEmpty(msg.action))
            {
                msg.SetError(240, "Empty action in request.");
            }
            else
            {
                switch (msg.messageAction)
                {
                    case MessageAction.Authenticate:
                        var hasUsername = msg.GetRequestDataField("username") != null;
                        var hasPassword = msg.GetRequestDataField("password") != null;
                        // Username and password must appear together or not at all.
                        isValid = hasUsername == hasPassword; //Only one will be true if they are the same, then both are false or both are true.
                        if (!isValid)
                        {
                            msg.SetError(290, "Missing or invalid data in Authenticate request.");
                        }
                        break;
                    case MessageAction.GetAuthenticationMethod:
                        isValid = true;
                        break;
                    case MessageAction.GetApiInfo:
                        isValid = msg.GetRequestedApiVersion() > 0; // need at least one version supported
                        if (!isValid)
                        {
                            msg.SetError(250, "Missing or invalid API version in API Version Request");
                        }
                        break;

                    case MessageAction.Cancel:
                        // Only presence is checked here.
                        isValid = msg.GetRequestDataField("msgIdToCancel") != null;
                        if (!isValid)
                        {
                            msg.SetError(260, "Missing or invalid message id to cancel in request.");
                        }
                        break;

                    case MessageAction.GetDefinition:
                        isValid = msg.GetRequestDataField("word") != null;
                        isValid = isValid && (msg.GetRequestDataField("dictionary") != null);
                        if( !isValid )
                        {
                            msg.SetError(270, "Missing or invalid data in Get Definition request.");
                        }
                        break;
                    case MessageAction.GetSpeech:
                        isValid = msg.GetRequestDataField("voice") != null;
                        isValid = isValid && (msg.GetRequestDataField("text") != null);
                        isValid = isValid && (msg.GetRequestDataField("format") != null) ;
                        if (!isValid)
                        {
                            msg.SetError(280, "Missing or invalid data in Get Speech request.");
                        }
                        break; 
                    default:
                        break;
                }
            }
            return isValid;
        }
        #endregion
    }
}
