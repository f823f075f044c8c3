/*
 * Binds a .NET class to another hidden COM tab strip coclass, with the same members, dispatch ids
 * and marshaling as TabStrip2Class but its own CLSID and implemented TabStrip3 interface. Creating
 * it creates the COM object, and each extern call is passed by the runtime to that object. Events
 * come from the interface named in ComSourceInterfaces.
 */
namespace MSComctlLib {

    /// <summary>
    /// The flags match TabStrip2Class: creatable, licensed, hidden and a control.
    /// ClassInterfaceType.None keeps COM clients on the implemented interfaces only.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("9A948063-66C3-4F63-AB46-582EDAA35047")]
    [System.Runtime.InteropServices.ComSourceInterfaces("MSComctlLib.ITabStripEvents\0\0")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed | System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    public class TabStrip3Class : ITabStrip, TabStrip3, ITabStripEvents_Event {

        /// <summary>
        /// The mouse icon put passes an IPictureDisp interface pointer. Since it is named let_, C#
        /// offers no property syntax for it.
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
        /// The image list goes as an IDispatch pointer, and the parameter is declared as plain
        /// object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(13)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void let_ImageList(
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            object ppImageList);

        /// <summary>
        /// The selected item is a VARIANT passed by reference, so the argument has to be a
        /// variable. The put is also flagged non-browsable.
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
        /// Refresh takes no arguments and uses the standard Refresh dispatch id.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-550)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void Refresh();

        /// <summary>
        /// OLEDrag uses the same dispatch id, 1552, as the other control classes.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1552)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void OLEDrag();

        /// <summary>
        /// AboutBox is hidden in the type library and sits on the standard AboutBox id.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-552)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void AboutBox();

        /// <summary>
        /// DeselectAll uses DispId 22, the same as in the other tab strip classes; it takes no
        /// arguments.
        /// </summary>
        [System.Runtime.InteropServices.DispId(22)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void DeselectAll();
    }
}
