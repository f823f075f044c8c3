/*
 * Binds a .NET class to a COM collection of Tab objects, with indexed read and write, Remove,
 * Clear and Add. Every extern call is forwarded by the runtime to the COM object. Indices, keys,
 * captions and images travel as VARIANTs, and Tab results come back as interface pointers.
 * Enumeration goes through GetEnumerator, whose custom marshaler turns the COM enumerator into a
 * .NET IEnumerator so that foreach works over the collection.
 */
using System.Collections;

namespace MSComctlLib {

    /// <summary>
    /// Implementing IEnumerable is what lets foreach find GetEnumerator. No class interface is
    /// generated, and unlike the control classes, this coclass has no TypeLibType or event-source
    /// attributes.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.Guid("1EFB6598-857C-11D1-B16A-00C0F0283628")]
    public class TabsClass : ITabs, Tabs, System.Collections.IEnumerable {

        /// <summary>
        /// Reads one item. The index goes in as a VARIANT by reference, so a C# caller needs an
        /// assignable object variable, and the result is a Tab interface pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern MSComctlLib.Tab get_Item(
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
            ref object pvIndex);

        /// <summary>
        /// set_Item shares DispId 2 with get_Item, making the pair the read and write sides of one
        /// indexed Item property. The replacement Tab is passed as an interface pointer after the
        /// same VARIANT index.
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void set_Item(
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
            ref object pvIndex, 
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            MSComctlLib.Tab ppTab);

        /// <summary>
        /// Remove takes its index in the same form as get_Item: a VARIANT passed by reference.
        /// </summary>
        [System.Runtime.InteropServices.DispId(3)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void Remove(
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
            ref object pvIndex);

        /// <summary>
        /// Clear takes no arguments and returns nothing; any change to the collection happens in
        /// the COM object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(4)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern void Clear();

        /// <summary>
        /// All four arguments are marked Optional and passed by reference as VARIANTs. The new Tab
        /// comes back as an interface pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispId(5)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern MSComctlLib.Tab Add(
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.Optional()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
            ref object pvIndex, 
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.Optional()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
            ref object pvKey, 
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.Optional()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
            ref object pvCaption, 
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.Optional()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
            ref object pvImage);

        /// <summary>
        /// DispId -4 is the standard new-enumerator id. EnumeratorToEnumVariantMarshaler adapts the
        /// COM enumerator returned here into an IEnumerator, which IEnumerable and foreach then
        /// use.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-4)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=" +
            "b03f5f7f11d50a3a")]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }
}
