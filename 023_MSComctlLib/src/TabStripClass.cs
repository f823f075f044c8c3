/*
 * Binds a .NET class to the COM tab strip coclass that is not flagged hidden. Creating it creates
 * the COM object, and the runtime forwards each extern call below to it. Members, dispatch ids and
 * marshaling are the same as in TabStrip2Class and TabStrip3Class, and events come from the
 * interface named in ComSourceInterfaces.
 */
namespace MSComctlLib {

    /// <summary>
    /// The TypeLibType flags omit FHidden, which the two numbered tab strip classes carry. No class
    /// interface is generated.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("1EFB6596-857C-11D1-B16A-00C0F0283628")]
    [System.Runtime.InteropServices.ComSourceInterfaces("MSComctlLib.ITabStripEvents\0\0")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed | System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    public class TabStripClass : ITabStrip, TabStrip, ITabStripEvents_Event {

        /// <summary>
        /// This let-style put sends the picture as an IPictureDisp pointer and must be called by
        /// name from C#.
        /// </summary>
        [System.Runtime.InteropServices.DispId(5)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void let_MouseIcon(
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.ComAliasName("stdole.IPictureDisp")]
            stdole.IPictureDisp ppMouseIcon);

        /// <summary>
        /// The image list is marshaled as an IDispatch pointer from a parameter typed as object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(13)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void let_ImageList(
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            object ppImageList);

        /// <summary>
        /// The selected item travels as a VARIANT passed by reference, so a caller needs an
        /// assignable variable; the put is also marked non-browsable.
        /// </summary>
        [System.Runtime.InteropServices.DispId(15)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void let_SelectedItem(
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
            ref object ppSelectedItem);

        /// <summary>
        /// Refresh is on the standard Refresh dispatch id, with its body supplied by the runtime.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-550)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void Refresh();

        /// <summary>
        /// OLEDrag takes no arguments and is forwarded with dispatch id 1552.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1552)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void OLEDrag();

        /// <summary>
        /// AboutBox is on the standard AboutBox dispatch id and is hidden from browsers.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-552)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void AboutBox();

        /// <summary>
        /// DeselectAll takes no arguments and returns nothing; its effect lives in the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(22)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void DeselectAll();
    }
}
