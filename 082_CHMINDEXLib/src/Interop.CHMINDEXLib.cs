/*
 * COM interop declarations for a native control that indexes and searches CHM files: the control's
 * three methods build an index into an output path, search a file with a search spec, and make
 * sure an index exists. A search returns a page collection that .NET code can count and walk with
 * foreach. Every extern method is runtime-implemented, so each call is forwarded to the COM object
 * and matched by its DispId. The event provider finds the control's outgoing connection point and
 * keeps a list for sink helper objects, each of which has a cookie field.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace CHMINDEXLib
{
    /// <summary>
    /// Event sink type; ClassInterface None exposes it to COM only through the event interface it
    /// implements, and FHidden keeps it out of type library browsers.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _ICHMIndexCtrlEvents_SinkHelper : _ICHMIndexCtrlEvents
    {
        internal _ICHMIndexCtrlEvents_SinkHelper()
        {
            // Starts at zero until a connection cookie is stored in this public field.
            this.m_dwCookie = 0;
        }

        public int m_dwCookie;
    }

    internal sealed partial class _ICHMIndexCtrlEvents_EventProvider : _ICHMIndexCtrlEvents_Event, IDisposable
    {
        /// <summary>
        /// The constructor only stores the container, so the connection point and the sink list
        /// stay null until this runs.
        /// </summary>
        private void Init()
        {
            IConnectionPoint connectionPoint = null;
            // These 16 bytes are the IID of the outgoing interface to look up, in Guid byte-array
            // order; a failing HRESULT from FindConnectionPoint surfaces as an exception.
            Guid tagid = new Guid(new byte[] { 191, 227, 87, 167, 38, 154, 53, 64, 140, 5, 186, 198, 35, 63, 183, 64 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tagid, out connectionPoint);
            this.m_ConnectionPoint = (connectionPoint as IConnectionPoint);
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public _ICHMIndexCtrlEvents_EventProvider(object pContainer)
        {
            // Throws InvalidCastException if the object passed in does not implement
            // IConnectionPointContainer.
            this.m_ConnectionPointContainer = (IConnectionPointContainer)pContainer;
        }

        /// <summary>
        /// Runs Cleanup first and then suppresses finalization, so the finalizer is skipped once
        /// the object has been disposed.
        /// </summary>
        public void Dispose()
        {
            this.Cleanup();
            GC.SuppressFinalize(this);
        }

        private IConnectionPointContainer m_ConnectionPointContainer;

        private System.Collections.ArrayList m_aEventSinkHelpers;

        private IConnectionPoint m_ConnectionPoint;
    }

    /// <summary>
    /// The ComImport coclass is created from its Guid; the ComSourceInterfaces string is a
    /// null-terminated list that names the event interface the class raises.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("5DF41371-9097-4C71-9CCF-C58E8AD17F84")]
    [ComSourceInterfaces("CHMINDEXLib._ICHMIndexCtrlEvents\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class CHMIndexCtrlClass : ICHMIndexCtrl, CHMIndexCtrl, _ICHMIndexCtrlEvents_Event
    {
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void IndexCHMFile([MarshalAs(UnmanagedType.BStr)] [In] string chmFile, [MarshalAs(UnmanagedType.BStr)] [In] string outputIndex);

        /// <summary>
        /// The result comes back as a COM interface pointer that is wrapped as CHMPages.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern CHMPages SearchCHMFile([MarshalAs(UnmanagedType.BStr)] [In] string chmFile, [MarshalAs(UnmanagedType.BStr)] [In] string searchSpec);

        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        public virtual extern void EnsureIndexExists([MarshalAs(UnmanagedType.BStr)] [In] string chmFile);
    }

    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("130CB4D2-A1F1-480F-9296-8F087B668802")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public partial class CHMPagesClass : ICHMPages, CHMPages, System.Collections.IEnumerable
    {
        /// <summary>
        /// DispId -4 is the COM new-enum slot; the custom marshaler wraps the returned IEnumVARIANT
        /// as an IEnumerator, so foreach works.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// A dual interface, so calls can go through the vtable or through IDispatch by DispId.
    /// </summary>
    [Guid("BB927A39-03B3-450A-9031-65C73BA13B56")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface ICHMIndexCtrl
    {
        [DispId(1)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void IndexCHMFile([MarshalAs(UnmanagedType.BStr)] [In] string chmFile, [MarshalAs(UnmanagedType.BStr)] [In] string outputIndex);

        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        CHMPages SearchCHMFile([MarshalAs(UnmanagedType.BStr)] [In] string chmFile, [MarshalAs(UnmanagedType.BStr)] [In] string searchSpec);

        [DispId(3)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void EnsureIndexExists([MarshalAs(UnmanagedType.BStr)] [In] string chmFile);
    }

    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("FD18F668-15C2-4EA9-8224-5BEF155579BE")]
    [ComImport]
    public interface ICHMPages : System.Collections.IEnumerable
    {
        /// <summary>
        /// A read-only property; the getter is a runtime call on the COM object.
        /// </summary>
        [DispId(1)]
        int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [DispId(1)] get; }

        /// <summary>
        /// The new modifier hides IEnumerable.GetEnumerator so that enumeration uses this DispId -4
        /// slot and its marshaler.
        /// </summary>
        [DispId(-4)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new System.Collections.IEnumerator GetEnumerator();
    }
}
