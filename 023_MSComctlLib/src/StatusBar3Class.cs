/*
 * Binds a .NET class to a COM status bar coclass: constructing it creates the COM object, and
 * because each extern method here has no managed body, the runtime forwards every call to that
 * object. The class also implements the status bar interfaces and exposes the events of the
 * interface named in ComSourceInterfaces, whose string ends the list with two null characters.
 */
namespace MSComctlLib {

    /// <summary>
    /// ClassInterfaceType.None means no class interface is generated, so COM sees only the
    /// implemented interfaces. The Guid is the CLSID used on creation, and the flags mark the
    /// coclass as creatable, licensed, hidden and a control.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("585AA280-ED8B-46B2-93AE-132ECFA1DAFC")]
    [System.Runtime.InteropServices.ComSourceInterfaces("MSComctlLib.IStatusBarEvents\0\0")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed | System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    public class StatusBar3Class : IStatusBar, StatusBar3, IStatusBarEvents_Event {

        /// <summary>
        /// This is a let-style property put that passes the picture as an IPictureDisp interface
        /// pointer. C# maps only get_ and set_ accessors to property syntax, so callers invoke this
        /// method by name.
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
        /// Refresh uses the standard Refresh dispatch id and takes no arguments.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-550)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void Refresh();

        [System.Runtime.InteropServices.DispId(1552)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void OLEDrag();

        /// <summary>
        /// AboutBox uses the standard AboutBox dispatch id and is hidden from type-library
        /// browsers.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-552)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void AboutBox();
    }
}
