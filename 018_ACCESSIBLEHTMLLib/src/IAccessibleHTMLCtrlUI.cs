/*
 * Declares a second dual COM interface of the control with its own DispId numbering. Its numbers
 * overlap those of IAccessibleHTMLCtrl but belong to different members. It exposes reads and calls
 * keyed by strings, passing text as BSTRs and other values as VARIANTs.
 */
namespace ACCESSIBLEHTMLLib
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("6AE7EFD0-AC72-11D2-A7E1-00104B2BA6DC")]
    [ComImport]
    public interface IAccessibleHTMLCtrlUI
    {
        [DispId(1)]
        string HTML
        {
            [DispId(1)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Event([MarshalAs(UnmanagedType.BStr)] string eventName, [In, MarshalAs(UnmanagedType.Struct)] object d);

        /// <summary>
        /// IndexerName makes the indexer appear as Global to COM and to other languages. Its get
        /// and set share DispId 3.
        /// </summary>
        [DispId(3)]
        [IndexerName("Global")]
        object this[[MarshalAs(UnmanagedType.BStr)] string name]
        {
            [DispId(3)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
            [DispId(3)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.Struct)]
            set;
        }

        [DispId(4)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Speak([In, MarshalAs(UnmanagedType.Struct)] object Text);

        /// <summary>
        /// Getter only, with DispId 5 here, while get_FrameHTML on IAccessibleHTMLCtrl uses DispId
        /// 14. They are separate interface members.
        /// </summary>
        [SpecialName]
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_FrameHTML([MarshalAs(UnmanagedType.BStr)] string frameName);
    }
}
