/*
 * Declares COM interop wrappers for a clipboard extractor ActiveX control. The coclass has extern
 * methods, with no managed bodies, that forward to the native object through the dispatch
 * interface it implements. Event plumbing sits alongside it. The event provider casts the wrapped
 * object to a connection point container. Init looks up the event connection point and creates the
 * list that holds sink helpers, each of which keeps a cookie. Dispose calls Unadvise before
 * suppressing finalization.
 */
namespace CLIPBOARDEXTRACTORLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The runtime creates the native object from this Guid. ComSourceInterfaces names the event
    /// interface whose events the object raises.
    /// </summary>
    [ComImport()]
    [Guid("AB154410-BF0E-11D1-B5D2-00A0248C52EC")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("CLIPBOARDEXTRACTORLib._DClipboardExtractorEvents\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
    public class ClipboardExtractorClass : _DClipboardExtractor, ClipboardExtractor, _DClipboardExtractorEvents_Event
    {
        /// <summary>
        /// These DispId values 3 to 6 match those on _DClipboardExtractor, so each call reaches the
        /// same native member.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall),DispId(3)]
        public virtual extern void UpdateWindowPointers();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall),DispId(4)]
        public virtual extern void RestoreClipboard();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall),DispId(5)]
        public virtual extern bool LoadAppSelectAllKeys([MarshalAs(UnmanagedType.BStr)] string sRegKey);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall),DispId(6)]
        public virtual extern bool ExtractToClipboard(bool bSelectAll);
    }
    /// <summary>
    /// This is an IDispatch-only interface, so members are invoked by DispId rather than by vtable
    /// position.
    /// </summary>
    [ComImport(),
        InterfaceType(ComInterfaceType.InterfaceIsIDispatch),
        TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable),
        Guid("AB15440E-BF0E-11D1-B5D2-00A0248C52EC")]
    public interface _DClipboardExtractor
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall),
            DispId(3)]
        void UpdateWindowPointers();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall),
            DispId(4)]
        void RestoreClipboard();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall),
            DispId(5)]
        bool LoadAppSelectAllKeys([MarshalAs(UnmanagedType.BStr)] string sRegKey);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall),
            DispId(6)]
        bool ExtractToClipboard(bool bSelectAll);
    }
    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed class _DClipboardExtractorEvents_SinkHelper : _DClipboardExtractorEvents
    {
        /// <summary>
        /// Holds the cookie from advising this sink. It is zero until then.
        /// </summary>
        public int m_dwCookie;

        internal _DClipboardExtractorEvents_SinkHelper()
        {
            m_dwCookie = 0;
        }
    }    
    internal sealed partial class _DClipboardExtractorEvents_EventProvider : _DClipboardExtractorEvents_Event, IDisposable
    {
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tempConnectionPoint=null;
            // A Guid built from a byte table names the outgoing interface requested from the
            // container. It is passed by ref because FindConnectionPoint requires it.
            Guid tempGuid=new Guid(new byte[] { 15, 0x44, 0x15, 0xab, 14, 0xbf, 0xd1, 0x11, 181, 210, 0, 160, 0x24, 140, 0x52, 0xec });
            m_ConnectionPointContainer.FindConnectionPoint(ref tempGuid, out tempConnectionPoint);
            m_ConnectionPoint=(System.Runtime.InteropServices.ComTypes.IConnectionPoint)tempConnectionPoint;
            // Tracks the sink helpers created for this provider.
            m_aEventSinkHelpers=new System.Collections.ArrayList();
        }
        public _DClipboardExtractorEvents_EventProvider(object TheObj)
        {
            // The constructor only stores the container. The cast throws InvalidCastException if
            // the object lacks IConnectionPointContainer.
            m_ConnectionPointContainer=(System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)TheObj;
        }
        public void Dispose()
        {
            // If Unadvise throws, SuppressFinalize is never reached, so finalization stays in
            // place.
            this.Unadvise();
            GC.SuppressFinalize(this);
        }
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
    }
}
