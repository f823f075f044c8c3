namespace ACCESSIBLEHTMLLib
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// Dual interface. Declaration order fixes the vtable slots used by early binding, and DispIds
    /// serve late binding. Reordering members or changing ids breaks calls into the control.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("6AE7EFCD-AC72-11D2-A7E1-00104B2BA6DC")]
    [ComImport]
    public interface IAccessibleHTMLCtrl
    {
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetReadingReferee([In, MarshalAs(UnmanagedType.IDispatch)] object newVal);

        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void SetInteractiveReferee([In, MarshalAs(UnmanagedType.IDispatch)] object newVal);

        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Read();

        /// <summary>
        /// These two SpecialName accessors with the same DispId form one parameterized property.
        /// Keep their attributes in step.
        /// </summary>
        [SpecialName]
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_ElementValue([MarshalAs(UnmanagedType.BStr)] string id);

        [SpecialName]
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_ElementValue([MarshalAs(UnmanagedType.BStr)] string id, [In, MarshalAs(UnmanagedType.Struct)] object pVal);

        [SpecialName]
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_FrameHTML([MarshalAs(UnmanagedType.BStr)] string frameName);

        [SpecialName]
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_FrameHTML([MarshalAs(UnmanagedType.BStr)] string frameName, [In, MarshalAs(UnmanagedType.BStr)] string pVal);

        [DispId(16)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Navigate([MarshalAs(UnmanagedType.BStr)] string url);

        [DispId(18)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Span();

        [DispId(19)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GoForward();

        [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GoBack();

        [DispId(21)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ReadFromCursor();

        [DispId(22)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ShutUp();

        [DispId(25)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void PrintDoc();

        /// <summary>
        /// Zoom limits arrive as shorts through out parameters, not as a return value.
        /// </summary>
        [DispId(27)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetZoomRange(out short min, out short max);

        [DispId(28)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MoveCursorTo([MarshalAs(UnmanagedType.BStr)] string frameName, [MarshalAs(UnmanagedType.BStr)] string elementName);
    }
}
