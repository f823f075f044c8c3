using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace CHMINDEXLib
{
    /// <summary>
    /// Events source interface of the CHM index control (its IID is the one the provider's Init
    /// looks up). The control declares no events on it.
    /// </summary>
    [Guid("A757E3BF-9A26-4035-8C05-BAC6233FB740")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface _ICHMIndexCtrlEvents
    {
    }

    [ComEventInterface(typeof(_ICHMIndexCtrlEvents), typeof(_ICHMIndexCtrlEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _ICHMIndexCtrlEvents_Event
    {
    }

    [Guid("BB927A39-03B3-450A-9031-65C73BA13B56")]
    [CoClass(typeof(CHMIndexCtrlClass))]
    [ComImport]
    public interface CHMIndexCtrl : ICHMIndexCtrl, _ICHMIndexCtrlEvents_Event
    {
    }

    [Guid("FD18F668-15C2-4EA9-8224-5BEF155579BE")]
    [CoClass(typeof(CHMPagesClass))]
    [ComImport]
    public interface CHMPages : ICHMPages
    {
    }

    public partial class CHMPagesClass
    {
        [DispId(1)]
        public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [DispId(1)] get; }
    }

    /// <summary>
    /// One page found by SearchCHMFile: its path inside the CHM file and its title. The file
    /// holds no IID for it.
    /// </summary>
    [Guid("5DD7E309-956C-47D7-968E-FEB22CA6137B")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface ICHMPage
    {
        [DispId(1)]
        string RelativeURL { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] get; }

        [DispId(2)]
        string Title { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [DispId(2)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    }

    [Guid("5DD7E309-956C-47D7-968E-FEB22CA6137B")]
    [CoClass(typeof(CHMPageClass))]
    [ComImport]
    public interface CHMPage : ICHMPage
    {
    }

    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("775D9A15-0C65-4F3F-9171-D9ED4FC13F82")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport]
    public class CHMPageClass : ICHMPage, CHMPage
    {
        [DispId(1)]
        public virtual extern string RelativeURL { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] get; }

        [DispId(2)]
        public virtual extern string Title { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)] [DispId(2)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    }

    /// <summary>
    /// Cleanup, which Dispose and the finalizer run: unadvise every sink still connected and
    /// release the connection point.
    /// </summary>
    internal sealed partial class _ICHMIndexCtrlEvents_EventProvider
    {
        ~_ICHMIndexCtrlEvents_EventProvider()
        {
            Cleanup();
        }

        private void Cleanup()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_ICHMIndexCtrlEvents_SinkHelper eventSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
