/*
 * Binds a .NET class to a hidden COM tab strip coclass: creating it creates the COM object, and
 * the runtime forwards every extern call below to it. Its members and dispatch ids match
 * TabStripClass and TabStrip3Class; only the CLSID, the implemented TabStrip2 interface and the
 * FHidden flag that TabStripClass lacks set it apart. Events come from the interface named in
 * ComSourceInterfaces.
 */
namespace MSComctlLib {

    /// <summary>
    /// No class interface is generated. The coclass is flagged as creatable, licensed, hidden and a
    /// control.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("24B224E0-9545-4A2F-ABD5-86AA8A849385")]
    [System.Runtime.InteropServices.ComSourceInterfaces("MSComctlLib.ITabStripEvents\0\0")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed | System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    public class TabStrip2Class : ITabStrip, TabStrip2, ITabStripEvents_Event {

        /// <summary>
        /// This is a let-style put on DispId 5 that sends the picture as an IPictureDisp pointer.
        /// C# reaches it only by calling the method by name.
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
        /// The image list is typed as object and marshaled as an IDispatch pointer rather than as a
        /// specific interface.
        /// </summary>
        [System.Runtime.InteropServices.DispId(13)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void let_ImageList(
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            object ppImageList);

        /// <summary>
        /// Unlike the other puts, the selected item goes as a VARIANT passed by reference, and the
        /// accessor is marked non-browsable. Because of the ref, a C# caller must pass an
        /// assignable variable, not a literal or expression.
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
        /// Refresh uses the standard Refresh dispatch id, and the runtime supplies the body.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-550)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void Refresh();

        /// <summary>
        /// OLEDrag takes no arguments, and the call is forwarded with dispatch id 1552.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1552)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void OLEDrag();

        /// <summary>
        /// AboutBox uses the standard AboutBox dispatch id and is hidden in the type library.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-552)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void AboutBox();

        /// <summary>
        /// DeselectAll takes no arguments and returns nothing; any effect happens inside the COM
        /// object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(22)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void DeselectAll();
    }
}
