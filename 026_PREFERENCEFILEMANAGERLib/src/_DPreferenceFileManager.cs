/*
 * Declares the dispatch-only COM interface behind PreferenceFileManagerClass. Calls on it go
 * through IDispatch by DispId rather than through a vtable. Each DispId here must match the one on
 * the same method in the class, or a call would reach a different member.
 */
namespace PREFERENCEFILEMANAGERLib
{
    /// <summary>
    /// InterfaceIsIDispatch routes every call through IDispatch::Invoke using the DispId. The
    /// FHidden flag hides the interface from type library browsers, and FDispatchable marks it as
    /// callable through IDispatch.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibType(
        System.Runtime.InteropServices.TypeLibTypeFlags.FHidden |
        System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.Guid("04C0F8CD-C3B4-454A-93C6-3B38EF4A3F69")]
    public interface _DPreferenceFileManager
    {
        /// <summary>
        /// DispId 2. All three string arguments are marshaled as BSTRs, and the COM result comes
        /// back as a bool.
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        [System.Runtime.CompilerServices.MethodImpl(
            (System.Runtime.CompilerServices.MethodImplOptions.InternalCall |
                System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        bool
        SetValue([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
                string SectionName, 
                [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
                string ValueName,
                [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
                string NewValue);
        /// <summary>
        /// DispId 3. The return value is also marshaled as a BSTR, and DefaultValue is passed
        /// alongside the section and value name.
        /// </summary>
        [System.Runtime.InteropServices.DispId(3)]
        [System.Runtime.CompilerServices.MethodImpl(
            (System.Runtime.CompilerServices.MethodImplOptions.InternalCall |
                System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string
        GetValue([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
                string SectionName,
                [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
                string ValueName,
                [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
                string DefaultValue);
        /// <summary>
        /// DispId 4. It takes two BSTR arguments and returns void, so this declaration gives a
        /// caller no result for the call.
        /// </summary>
        [System.Runtime.InteropServices.DispId(4)]
        [System.Runtime.CompilerServices.MethodImpl(
            (System.Runtime.CompilerServices.MethodImplOptions.InternalCall |
                System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        void
        DeleteValue([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
                string SectionName,
                [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
                string ValueName);
    }
}
