/*
 * Declares the control's main COM interface, with one DispId for each property and method. Because
 * the interface is imported, the declaration order of its members sets the vtable slot each
 * early-bound call uses. Reordering, inserting or removing members would send calls to the wrong
 * slot. Strings cross as BSTRs and object values as VARIANTs.
 */
namespace ACCESSIBLEHTMLLib
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;

    /// <summary>
    /// FDual with FDispatchable lets callers bind early through the vtable or late through
    /// IDispatch, using the DispIds below.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [Guid("6AE7EFCD-AC72-11D2-A7E1-00104B2BA6DC")]
    [ComImport]
    public interface IAccessibleHTMLCtrl
    {
        /// <summary>
        /// Both accessors repeat DispId 1, and the value crosses as a BSTR in both directions.
        /// </summary>
        [DispId(1)]
        string HTML { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// get_Global and set_Global form one string-keyed COM property under DispId 2. C# can only
        /// take a parameter on a property through an indexer, so they are declared as SpecialName
        /// accessor methods.
        /// </summary>
        [SpecialName]
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_Global([MarshalAs(UnmanagedType.BStr)] string name);

        [SpecialName]
        [DispId(2)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_Global([MarshalAs(UnmanagedType.BStr)] string name, [In, MarshalAs(UnmanagedType.Struct)] object pVal);

        /// <summary>
        /// Strings are passed to the control as they are; nothing on the .NET side checks their
        /// format.
        /// </summary>
        [DispId(3)]
        string HighlightWordBackground { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(4)]
        string HighlightWordForeground { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// The object is marshaled as IDispatch, so it must be exposable to COM through that
        /// interface.
        /// </summary>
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
        /// Declared as int; the .NET side passes any int through unchecked, as it does for Border
        /// and ResizeParent.
        /// </summary>
        [DispId(8)]
        int ScrollBars { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(8)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(8)] set; }

        [DispId(9)]
        int Border { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(9)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(9)] set; }

        [DispId(10)]
        int ResizeParent { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(10)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(10)] set; }

        [SpecialName]
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object get_ElementValue([MarshalAs(UnmanagedType.BStr)] string id);

        [SpecialName]
        [DispId(11)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_ElementValue([MarshalAs(UnmanagedType.BStr)] string id, [In, MarshalAs(UnmanagedType.Struct)] object pVal);

        /// <summary>
        /// Has no setter, so the VARIANT can only be read from the control.
        /// </summary>
        [DispId(12)]
        object EventData { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(12)] [return: MarshalAs(UnmanagedType.Struct)] get; }

        /// <summary>
        /// The leading underscore does not change binding; it is reached by DispId 13 like any
        /// other property.
        /// </summary>
        [DispId(13)]
        string _FramesHTML { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(13)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(13)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// Getter and setter share DispId 14 and form one BSTR property keyed by frame name.
        /// </summary>
        [SpecialName]
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_FrameHTML([MarshalAs(UnmanagedType.BStr)] string frameName);

        [SpecialName]
        [DispId(14)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void set_FrameHTML([MarshalAs(UnmanagedType.BStr)] string frameName, [In, MarshalAs(UnmanagedType.BStr)] string pVal);

        [DispId(15)]
        string InitialFocus { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(15)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(15)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(16)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Navigate([MarshalAs(UnmanagedType.BStr)] string url);

        [DispId(17)]
        int AutoSpan { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(17)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(17)] set; }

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

        [DispId(23)]
        string HighlightSentenceForeground { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(23)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(23)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(24)]
        string HighlightSentenceBackground { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(24)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(24)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(25)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void PrintDoc();

        /// <summary>
        /// A 16-bit value; GetZoomRange returns a min and a max of the same short type.
        /// </summary>
        [DispId(26)]
        short Zoom { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(26)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(26)] set; }

        [DispId(27)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void GetZoomRange(out short min, out short max);

        /// <summary>
        /// Both names cross as BSTRs; the .NET side does not check them.
        /// </summary>
        [DispId(28)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        void MoveCursorTo([MarshalAs(UnmanagedType.BStr)] string frameName, [MarshalAs(UnmanagedType.BStr)] string elementName);
    }
}
