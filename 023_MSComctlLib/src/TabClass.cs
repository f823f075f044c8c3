/*
 * Binds a .NET class to a COM tab object. Unlike the control classes, it carries no TypeLibType or
 * event-source attributes.
 */
namespace MSComctlLib {

    /// <summary>
    /// DefaultMember names _ObjectDefault as the member that late-bound callers reach when no
    /// member is named.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Reflection.DefaultMember("_ObjectDefault")]
    [System.Runtime.InteropServices.Guid("1EFB659A-857C-11D1-B16A-00C0F0283628")]
    public class TabClass : ITab, Tab {

        /// <summary>
        /// The tag is written as a VARIANT, so any value the marshaler can convert may be passed.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void let_Tag(
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
            object pvTag);
    }
}
