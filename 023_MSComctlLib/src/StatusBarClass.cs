/*
 * Binds a .NET class to a COM status bar coclass whose members and dispatch ids match
 * StatusBar3Class; only the CLSID, the implemented StatusBar interface and one type flag differ.
 * Creating the class creates the COM object, and the runtime forwards each extern call below to
 * it. Events come from the interface named in ComSourceInterfaces.
 */
namespace MSComctlLib {

    /// <summary>
    /// Unlike StatusBar3Class, the TypeLibType flags leave out FHidden, so this coclass is
    /// creatable, licensed and a control but not hidden.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("8E3867A3-8586-11D1-B16A-00C0F0283628")]
    [System.Runtime.InteropServices.ComSourceInterfaces("MSComctlLib.IStatusBarEvents\0\0")]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed | System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    public class StatusBarClass : IStatusBar, StatusBar, IStatusBarEvents_Event {

        /// <summary>
        /// The picture is marshaled as an IPictureDisp interface pointer. Because this is a let_
        /// accessor rather than set_, C# code calls it by name.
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
        /// InternalCall with MethodCodeType.Runtime leaves the body to the runtime's COM call path.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-550)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void Refresh();

        [System.Runtime.InteropServices.DispId(1552)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void OLEDrag();

        /// <summary>
        /// AboutBox is hidden from browsers and uses the standard AboutBox dispatch id.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-552)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void AboutBox();
    }
}
