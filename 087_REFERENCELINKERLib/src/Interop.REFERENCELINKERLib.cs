/*
 * Declares the managed interop view of a COM reference-linking control. _DReferenceLinker is a
 * dispatch interface whose four methods are called by DISPID. ReferenceLinkerClass is the
 * creatable coclass, and the runtime forwards its extern methods to the COM object. The sink
 * helper and event provider hold the connection-point state for the _DReferenceLinkerEvents source
 * interface: the provider wraps a container, and Init looks up the connection point and starts the
 * helper list. CS1591 is suppressed because the public members carry no XML documentation
 * comments.
 */
#pragma warning disable CS1591

namespace REFERENCELINKERLib
{
    /// <summary>
    /// FHidden keeps the class out of type-library browsers, and ClassInterfaceType.None stops the
    /// runtime from generating a class interface, so COM sees it only through
    /// _DReferenceLinkerEvents.
    /// </summary>
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _DReferenceLinkerEvents_SinkHelper : _DReferenceLinkerEvents
    {
        
        /// <summary>
        /// The cookie is zeroed by the internal constructor, so only code in this assembly can
        /// create helpers in that starting state.
        /// </summary>
        public int m_dwCookie;
        
        internal _DReferenceLinkerEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
        }
    }

    /// <summary>
    /// The constructor only casts the container, so an object that does not implement
    /// IConnectionPointContainer fails there with InvalidCastException rather than later in Init.
    /// </summary>
    internal sealed class _DReferenceLinkerEvents_EventProvider : _DReferenceLinkerEvents_Event, System.IDisposable
    {
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// The non-generic list is created by Init, and its entries come back as object and must be
        /// cast back to the helper type.
        /// </summary>
        private global::System.Collections.ArrayList m_aEventSinkHelpers;
        
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Until Init runs, m_ConnectionPoint and m_aEventSinkHelpers are both null, so it has to
        /// run before either is used.
        /// </summary>
        private void Init()
        {
            global::System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            // The Guid(byte[]) constructor requires exactly 16 bytes and throws ArgumentException
            // for any other length.
            global::System.Guid g = new global::System.Guid(new byte[] { 4, 43, 140, 65, 241, 130, 210, 17, 184, 144, 0, 16, 75, 43, 166, 230 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
            this.m_ConnectionPoint = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPoint)(pCP));
            this.m_aEventSinkHelpers = new global::System.Collections.ArrayList();
        }
        
        public _DReferenceLinkerEvents_EventProvider(object pContainer)
        {
            this.m_ConnectionPointContainer = ((global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(pContainer));
        }
        
        public void Dispose()
        {
            global::System.GC.SuppressFinalize(this);
        }
    }
    
    /// <summary>
    /// ComImport with this Guid makes the value the CLSID, so the runtime creates the COM object by
    /// that CLSID on construction. The ComSourceInterfaces string names the event interface in
    /// null-delimited form, ending with a double null.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FControl | global::System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed | global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.ComSourceInterfacesAttribute("REFERENCELINKERLib._DReferenceLinkerEvents\0\0")]
    [global::System.Runtime.InteropServices.GuidAttribute("418C2B05-82F1-11D2-B890-00104B2BA6E6")]
    public class ReferenceLinkerClass : _DReferenceLinker, ReferenceLinker, _DReferenceLinkerEvents_Event
    {
        /// <summary>
        /// The extern InternalCall methods have no managed body, and the runtime dispatches each
        /// call to the underlying COM object.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        public virtual extern void OpenReference([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string pWord);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        public virtual extern void SetLanguage(int nNewLanguage);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        public virtual extern void OpenDefinition([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string pWord);
        
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        public virtual extern bool LinkToEncarta(int nLangID, int nEncartaVerID);
    }
    
    /// <summary>
    /// InterfaceIsIDispatch routes every call through IDispatch::Invoke by DISPID, so the DispId
    /// values, not the method names, must match the COM type. The Guid is the interface's IID.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("418C2B03-82F1-11D2-B890-00104B2BA6E6")]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [global::System.Runtime.InteropServices.InterfaceTypeAttribute(global::System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DReferenceLinker
    {
        /// <summary>
        /// With InAttribute and BStr marshaling, the string travels only into the call as a BSTR
        /// built for that call, and changes made by the callee are not copied back.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        [global::System.Runtime.InteropServices.PreserveSigAttribute()]
        void OpenReference([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string pWord);
        
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        [global::System.Runtime.InteropServices.PreserveSigAttribute()]
        void SetLanguage(int nNewLanguage);
        
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        [global::System.Runtime.InteropServices.PreserveSigAttribute()]
        void OpenDefinition([global::System.Runtime.InteropServices.InAttribute()] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string pWord);
        
        /// <summary>
        /// PreserveSig keeps the declared bool as the return value instead of treating the result
        /// as an HRESULT to be turned into an exception.
        /// </summary>
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        [global::System.Runtime.InteropServices.PreserveSigAttribute()]
        bool LinkToEncarta(int nLangID, int nEncartaVerID);
    }
}
#pragma warning restore CS1591
