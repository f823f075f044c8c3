/*
 * Declares the importable COM class for the control. Creating it makes a runtime-callable wrapper
 * around the COM object registered under its GUID. Every member is extern with InternalCall, so
 * the runtime forwards each call to the COM object and no C# body exists. The DispIds repeat those
 * of the matching IAccessibleHTMLCtrl members. The IAccessibleHTMLCtrlUI members are implemented
 * explicitly, except Speak. ComSourceInterfaces lists _IAccessibleHTMLCtrlEvents as the source of
 * its events.
 */
namespace ACCESSIBLEHTMLLib
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("ACCESSIBLEHTMLLib._IAccessibleHTMLCtrlEvents\0\0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("6AE7EFCE-AC72-11D2-A7E1-00104B2BA6DC")]
    [ComImport]
    public partial class AccessibleHTMLCtrlClass : IAccessibleHTMLCtrl, AccessibleHTMLCtrl, _IAccessibleHTMLCtrlEvents_Event, IAccessibleHTMLCtrlUI
    {
        /// <summary>
        /// The argument is marshaled as an IDispatch pointer, so the object passed must be
        /// exposable to COM through IDispatch.
        /// </summary>
        [DispId(5)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetReadingReferee([In, MarshalAs(UnmanagedType.IDispatch)] object newVal);

        [DispId(6)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetInteractiveReferee([In, MarshalAs(UnmanagedType.IDispatch)] object newVal);

        [DispId(7)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Read();

        /// <summary>
        /// get_ and set_ share DispId 11 because together they form one COM property keyed by
        /// element id. The value crosses as a VARIANT.
        /// </summary>
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        [SpecialName]
        public virtual extern object get_ElementValue([MarshalAs(UnmanagedType.BStr)] string id);

        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        public virtual extern void set_ElementValue([MarshalAs(UnmanagedType.BStr)] string id, [In, MarshalAs(UnmanagedType.Struct)] object pVal);

        /// <summary>
        /// String-valued COM property keyed by frame name; its getter and setter share DispId 14.
        /// </summary>
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [SpecialName]
        public virtual extern string get_FrameHTML([MarshalAs(UnmanagedType.BStr)] string frameName);

        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        public virtual extern void set_FrameHTML([MarshalAs(UnmanagedType.BStr)] string frameName, [In, MarshalAs(UnmanagedType.BStr)] string pVal);

        [DispId(16)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Navigate([MarshalAs(UnmanagedType.BStr)] string url);

        [DispId(18)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Span();

        [DispId(19)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GoForward();

        [DispId(20)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GoBack();

        [DispId(21)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ReadFromCursor();

        [DispId(22)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ShutUp();

        [DispId(25)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void PrintDoc();

        /// <summary>
        /// Reports both bounds through out parameters of type short, the same type as
        /// IAccessibleHTMLCtrl.Zoom.
        /// </summary>
        [DispId(27)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetZoomRange(out short min, out short max);

        [DispId(28)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void MoveCursorTo([MarshalAs(UnmanagedType.BStr)] string frameName, [MarshalAs(UnmanagedType.BStr)] string elementName);

        /// <summary>
        /// Read-only here, as IAccessibleHTMLCtrlUI declares it, and callable only through a
        /// reference of that interface type.
        /// </summary>
        extern string IAccessibleHTMLCtrlUI.HTML
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IAccessibleHTMLCtrlUI.Event([MarshalAs(UnmanagedType.BStr)] string eventName, [In, MarshalAs(UnmanagedType.Struct)] object d);

        /// <summary>
        /// Implements the interface indexer that IAccessibleHTMLCtrlUI exposes under the name
        /// Global. Keys are BSTRs and values are VARIANTs, in both directions.
        /// </summary>
        extern object IAccessibleHTMLCtrlUI.this[[MarshalAs(UnmanagedType.BStr)] string name]
        {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            [param: MarshalAs(UnmanagedType.Struct)]
            set;
        }

        /// <summary>
        /// Unlike the other IAccessibleHTMLCtrlUI members here, this one is public and virtual. Its
        /// argument crosses as a VARIANT, so strings, numbers or other VARIANT-compatible values
        /// can be passed.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Speak([In, MarshalAs(UnmanagedType.Struct)] object Text);
    }
}
