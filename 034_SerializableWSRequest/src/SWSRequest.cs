/*
 * Defines the kinds of request and a request object that pairs one kind with an optional list of
 * string arguments, built for .NET runtime serialization. GetObjectData flattens the list into a
 * count entry plus one entry per argument, and the serialization constructor reads the same keys
 * back into a fresh list. Both sides must use identical key names and order, so a request that
 * starts with null arguments comes back with an empty list instead.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.Serialization.Formatters;
using System.Security.Permissions;
using System.Security.Policy;
using System.Runtime.Serialization;

namespace SerializableWSRequest
{
    /// <summary>
    /// Member values follow declaration order, so inserting or reordering members changes the
    /// numbers of every later member.
    /// </summary>
    public enum WSRequestEnum
    {
        /// <summary>
        /// Members are numbered from zero in declaration order, so WSR_Stop is the default value of
        /// the enum.
        /// </summary>
        WSR_Stop,

        // log
        WSR_LogDataPoint,
        WSR_SetSessionID,

        // preferences
        WSR_READ_PREFERENCES_VERSION_NUMBER,
        WSR_READ_PREFERENCES,
        WSR_UpdatePreferences,

        // wordlists
        WSR_READ_WORDLISTS,
        WSR_READ_WORDLIST_VERSION_NUMBER,
        WSR_READ_WORDLIST,
        WSR_UpdateWordList,
        WSR_CreateWordList,
        WSR_DeleteWordList,
        WSR_RenameWordList,
        WSR_ASSIGN_WORDLIST,
        WSR_REMOVE_WORDLIST,

        // ocr correction
        WSR_READ_OCRCORRECTION_VERSION_NUMBER,
        WSR_READ_OCRCORRECTIONS,
        WSR_UpdateOCRCorrections,

        // text to speech
        WSR_READ_VOICEENGINES,
        WSR_READ_VOICEENGINE_VERSION_NUMBER,
        WSR_READ_PRONUNCIATIONS,
        WSR_UpdatePronunciations,

        // toolbarsets
        WSR_CreateToolbarSet,
        WSR_READ_TOOLBARSET,
        WSR_DeleteToolbarSet,

        // settings
        WSR_SET_SITEASSOCIATION,
        WSR_READ_SITEASSOCIATION,
        WSR_DELETE_SITEASSOCIATION,

        WSR_SET_USERASSOCIATION,
        WSR_READ_USERASSOCIATION,
        WSR_DELETE_USERASSOCIATION,

        // update page info
        WSR_UpdatePageInfo,

        WSR_CreateModUIToolbarSet,
        WSR_READ_MODUITOOLBARSET,
        WSR_UpdateModUIToolbarSet,
        WSR_DeleteModUIToolbarSet,
        WSR_RenameModUIToolbarSet,

        // update local pageinfo
        WSR_UpdateLocalPageInfo,


        // Client updates
        WS_CLIENT_UPDATE_LOG
    };

    // the request object is enough to tell the server side what to do
    [Serializable()]
    public class SWSRequest : System.Runtime.Serialization.ISerializable
    {
        private WSRequestEnum m_WSRequest;
        /// <summary>
        /// May be null when built with the single-argument constructor, but never null after
        /// deserialization.
        /// </summary>
        private List<String> m_Arguments;
        //==========================================================
        // Accessors
        //
        public WSRequestEnum WSRequest { get { return m_WSRequest; } }
        /// <summary>
        /// Returns the stored list itself, so callers can change the request's arguments through
        /// it.
        /// </summary>
        public List<String> Arguments { get { return m_Arguments; } }


        //==========================================================
        // Constructor
        //
        public SWSRequest(WSRequestEnum i_WSRequest, List<String> i_Arguments)
        {
            m_WSRequest = i_WSRequest;
            // Keeps the caller's list reference, so later edits to that list show up in this
            // request.
            m_Arguments = i_Arguments;
        }
        public SWSRequest(WSRequestEnum i_WSRequest)
        {
            m_WSRequest = i_WSRequest;
            m_Arguments = null;
        }


        //==========================================================
        // These are used when this object is serialized
        //
        public SWSRequest(SerializationInfo info, StreamingContext context)
        {
            // Reset the property value using the GetValue method.
            if (info == null) throw new System.ArgumentNullException("info");

            // Each key read here must match a name written in GetObjectData, or the lookup throws.
            m_WSRequest = (WSRequestEnum)info.GetValue("WSRequest", typeof(WSRequestEnum));
            // A new list is always built, even when the count is zero.
            m_Arguments = new List<string>();

            // The count says how many Arg entries to read back.
            int count = (Int32)info.GetValue("ArgumentCount", typeof(System.Int32));

            for (int i = 0; i < count; i++)
            {
                // Keys run Arg0, Arg1, ..., Arg(count-1), matching the writer.
                String argName = "Arg" + i.ToString();
                String arg = (String)info.GetValue(argName, typeof(System.String));
                m_Arguments.Add(arg);
            }
        }

        /// <summary>
        /// Callers linking to this method need the serialization formatter permission.
        /// </summary>
        [System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.LinkDemand, Flags = System.Security.Permissions.SecurityPermissionFlag.SerializationFormatter)]
        public void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            if (info == null) throw new System.ArgumentNullException("info");

            info.AddValue("WSRequest", m_WSRequest);

            // A null list is written as a count of zero, so it comes back as an empty list rather
            // than null.
            int count = m_Arguments == null ? 0 : m_Arguments.Count();

            info.AddValue("ArgumentCount", count);

            // For example, arguments ["a","b"] write ArgumentCount 2, Arg0 "a" and Arg1 "b".
            for (int i = 0; i < count; i++)
            {
                String argName = "Arg" + i.ToString();
                info.AddValue(argName, m_Arguments[i]);
            }
        }
    };
}
