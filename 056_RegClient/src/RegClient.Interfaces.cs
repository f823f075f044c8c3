namespace RegClient
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("2743B51B-73EC-4BC4-9F69-130CCF9FF98C"), CoClass(typeof(ContactClass))]
    public interface Contact : IContact
    {
    }

    [ComImport, Guid("812457E0-B840-4F2F-967D-CA7CBC97FB87"), CoClass(typeof(LoginClass))]
    public interface Login : ILogin
    {
    }

    [ComImport, Guid("C9821480-6BE0-11D6-A313-00600896052A"), CoClass(typeof(ProductClass))]
    public interface Product : IProduct
    {
    }

    [ComImport, Guid("FB9D84F0-4E21-11D6-A313-00600896052A"), CoClass(typeof(RegistrationClientClass))]
    public interface RegistrationClient : IRegistrationClient, _IRegistrationClientEvents_Event
    {
    }

    [ComEventInterface(typeof(_IRegistrationClientEvents), typeof(_IRegistrationClientEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _IRegistrationClientEvents_Event
    {
        event _IRegistrationClientEvents_WebProgressEventHandler WebProgress;
    }
    /// <summary>
    /// Finalize of the event provider (tlbimp's Finalize override, which C# spells as a
    /// destructor): unadvise every sink still connected and release the connection point.
    /// </summary>
    internal sealed partial class _IRegistrationClientEvents_EventProvider
    {
        ~_IRegistrationClientEvents_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_IRegistrationClientEvents_SinkHelper eventSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    /// <summary>
    /// The members of IRegistrationClient and IProduct that fill their DispId gaps.
    /// </summary>
    public partial class RegistrationClientClass
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        [SpecialName]
        public virtual extern int get_IsRegistered([In(), ComAliasName("RegClient.PRODUCTCODE")] PRODUCTCODE pc, [In(), MarshalAs(UnmanagedType.BStr)] string bstrVersion);

        [DispId(3)]
        public virtual extern Product Product { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] get; }

        [DispId(4)]
        public virtual extern string FileName { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(5)]
        public virtual extern Login Login { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(5)] get; }

        [DispId(6)]
        public virtual extern Contact Contact { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(6)] get; }

        [DispId(15)]
        public virtual extern ADMIN_VALUE IsUserAdministrator { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(15)] get; }
    }

    public partial class ProductClass
    {
        [DispId(1)]
        public virtual extern object Parameters { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] [return: MarshalAs(UnmanagedType.Struct)] get; }
    }
}
