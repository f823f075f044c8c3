namespace SPELLBASELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("061F72BC-B216-4038-893F-C2CE6D16AE7A"), CoClass(typeof(SpellBaseClass))]
    public interface SpellBase : _DSpellBase, _DSpellBaseEvents_Event
    {
    }

    [ComImport, Guid("51BABCE9-6DDB-4CCC-B64C-2262DF11EA0D"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DSpellBaseEvents
    {
    }

    [ComEventInterface(typeof(_DSpellBaseEvents), typeof(_DSpellBaseEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DSpellBaseEvents_Event
    {
    }

    [ComImport, Guid("D233C247-573F-48B5-8E6F-4C9FED46040E"), CoClass(typeof(misspellingClass))]
    public interface misspelling : IMisspelling
    {
    }
    /// <summary>
    /// Finalize of the event provider (tlbimp's Finalize override, which C# spells as a
    /// destructor): unadvise every sink still connected and release the connection point.
    /// </summary>
    internal sealed partial class _DSpellBaseEvents_EventProvider
    {
        ~_DSpellBaseEvents_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_DSpellBaseEvents_SinkHelper eventSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    /// <summary>
    /// The properties the wrapper forwards, with its DispIds.
    /// </summary>
    public partial interface _DSpellBase
    {
        [DispId(1)]
        int Count { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] set; }

        [DispId(10)]
        int misspellingCount { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(10)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(10)] set; }

        [DispId(11)]
        int wordCount { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(11)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(11)] set; }
    }

    public partial class SpellBaseClass
    {
        [DispId(1)]
        public virtual extern int Count { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] set; }

        [DispId(10)]
        public virtual extern int misspellingCount { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(10)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(10)] set; }

        [DispId(11)]
        public virtual extern int wordCount { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(11)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(11)] set; }
    }
}
