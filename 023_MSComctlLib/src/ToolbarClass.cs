/*
 * Declares managed wrappers for four COM control classes, one toolbar and three tree views, so
 * .NET code can create them with new and call their members. Every member is an extern whose body
 * the runtime supplies, so each call is forwarded to the underlying COM object and no managed code
 * runs. The three tree view classes declare the same members with the same dispatch IDs. They
 * differ in class Guid, in the numbered interface each lists, and in their type library flags.
 * Event hookup for each class comes from its ComSourceInterfaces attribute.
 */
namespace MSComctlLib
{
    using stdole;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with this Guid makes new ToolbarClass() create the registered COM class with that
    /// CLSID. ClassInterface 0 (None) means the runtime generates no extra class interface. The
    /// doubled null characters end the null-separated list of source interface names used for event
    /// connections. TypeLibType 0x26 combines the CanCreate, Licensed and Control flags.
    /// </summary>
    [ComSourceInterfaces("MSComctlLib.IToolbarEvents\x0000\x0000"), Guid("66833FE6-8583-11D1-B16A-00C0F0283628"), ClassInterface((short) 0), ComImport, TypeLibType((short) 0x26)]
    public class ToolbarClass : IToolbar, Toolbar, IToolbarEvents_Event
    {
        /// <summary>
        /// The let_ prefix and SpecialName mark a by-value property assignment rather than an
        /// ordinary method. The picture is passed as an IPictureDisp interface pointer. DispId 4
        /// must match the control's type library, or late-bound callers reach a different member.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(4)]
        public virtual extern void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] IPictureDisp ppMouseIcon);
        /// <summary>
        /// The image list argument is marshaled as an IDispatch pointer, so the object passed here
        /// has to be reachable through IDispatch.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        public virtual extern void let_ImageList([In, MarshalAs(UnmanagedType.IDispatch)] object ppImageList);
        /// <summary>
        /// DispId -550 is the standard OLE refresh ID. The -552 used for AboutBox below is the
        /// standard about-box ID.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-550)]
        public virtual extern void Refresh();
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Customize();
        /// <summary>
        /// All three string arguments are marshaled as BSTRs for the call. RestoreToolbar below
        /// takes the same three arguments in the same order.
        /// </summary>
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SaveToolbar([In, MarshalAs(UnmanagedType.BStr)] string Key, [In, MarshalAs(UnmanagedType.BStr)] string Subkey, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void RestoreToolbar([In, MarshalAs(UnmanagedType.BStr)] string Key, [In, MarshalAs(UnmanagedType.BStr)] string Subkey, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        [DispId(0x610), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void OLEDrag();
        /// <summary>
        /// TypeLibFunc 0x40 is the Hidden flag, so object browsers omit AboutBox, but callers can
        /// still invoke it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 0x40), DispId(-552)]
        public virtual extern void AboutBox();
        /// <summary>
        /// Follows the same IDispatch pattern as let_ImageList, under its own DispId 0x11.
        /// Let_HotImageList below uses 0x12.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x11), SpecialName]
        public virtual extern void let_DisabledImageList([In, MarshalAs(UnmanagedType.IDispatch)] object ppDisabledImageList);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(0x12)]
        public virtual extern void let_HotImageList([In, MarshalAs(UnmanagedType.IDispatch)] object ppHotImageList);
    }

    /// <summary>
    /// TypeLibType 0x36 is the CanCreate, Licensed and Control set from TreeViewClass plus the
    /// Hidden flag. Browsers therefore hide this class, while code can still create it by CLSID.
    /// </summary>
    [ClassInterface((short) 0), Guid("9181DC5F-E07D-418A-ACA6-8EEA1ECB8E9E"), ComSourceInterfaces("MSComctlLib.ITreeViewEvents\x0000\x0000"), TypeLibType((short) 0x36), ComImport]
    public class TreeView2Class : ITreeView, TreeView2, ITreeViewEvents_Event
    {
        /// <summary>
        /// Passing a ref object with MarshalAs Struct sends the node as a VARIANT by reference.
        /// TypeLibFunc 0x400 is NonBrowsable, which keeps this accessor out of property browsers.
        /// </summary>
        [DispId(1), TypeLibFunc((short) 0x400), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void let_DropHighlight([In, MarshalAs(UnmanagedType.Struct)] ref object ppNode);
        [SpecialName, DispId(3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void let_ImageList([In, MarshalAs(UnmanagedType.IDispatch)] object ppImageList);
        [DispId(8), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] IPictureDisp ppMouseIcon);
        [TypeLibFunc((short) 0x400), DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        public virtual extern void let_SelectedItem([In, MarshalAs(UnmanagedType.Struct)] ref object ppNode);
        /// <summary>
        /// DispId -512 is the standard OLE font property ID, and the font travels as an IFontDisp
        /// interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(-512)]
        public virtual extern void let_Font([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IFontDisp")] IFontDisp ppFont);
        /// <summary>
        /// Takes x and y as floats and returns a Node marshaled as an interface pointer.
        /// NonBrowsable, like the accessors above.
        /// </summary>
        [DispId(14), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 0x400)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Node HitTest([In] float x, [In] float y);
        /// <summary>
        /// The count comes back as a 32-bit int from the COM call.
        /// </summary>
        [DispId(15), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 0x400)]
        public virtual extern int GetVisibleCount();
        /// <summary>
        /// StartLabelEdit takes no arguments, so whatever it acts on is decided inside the control.
        /// </summary>
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void StartLabelEdit();
        [DispId(-550), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Refresh();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 0x40), DispId(-552)]
        public virtual extern void AboutBox();
        [DispId(0x610), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void OLEDrag();
    }

    /// <summary>
    /// Declares the same members, dispatch IDs and marshaling as TreeView2Class, but under a
    /// separate CLSID and the TreeView3 interface. Any change to a shared member's DispId or
    /// marshaling has to be made in all three tree view classes.
    /// </summary>
    [ClassInterface((short) 0), Guid("95F0B3BE-E8AC-4995-9DCA-419849E06410"), TypeLibType((short) 0x36), ComImport, ComSourceInterfaces("MSComctlLib.ITreeViewEvents\x0000\x0000")]
    public class TreeView3Class : ITreeView, TreeView3, ITreeViewEvents_Event
    {
        /// <summary>
        /// Same VARIANT-by-reference marshaling and NonBrowsable flag as the other tree view
        /// classes use for DropHighlight.
        /// </summary>
        [SpecialName, DispId(1), TypeLibFunc((short) 0x400), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void let_DropHighlight([In, MarshalAs(UnmanagedType.Struct)] ref object ppNode);
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        public virtual extern void let_ImageList([In, MarshalAs(UnmanagedType.IDispatch)] object ppImageList);
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)]
        public virtual extern void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] IPictureDisp ppMouseIcon);
        [SpecialName, DispId(11), TypeLibFunc((short) 0x400), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void let_SelectedItem([In, MarshalAs(UnmanagedType.Struct)] ref object ppNode);
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-512)]
        public virtual extern void let_Font([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IFontDisp")] IFontDisp ppFont);
        /// <summary>
        /// A float pair in, a Node interface pointer out, matching HitTest in the other two tree
        /// view classes.
        /// </summary>
        [TypeLibFunc((short) 0x400), DispId(14), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Node HitTest([In] float x, [In] float y);
        [DispId(15), TypeLibFunc((short) 0x400), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetVisibleCount();
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void StartLabelEdit();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-550)]
        public virtual extern void Refresh();
        [TypeLibFunc((short) 0x40), DispId(-552), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AboutBox();
        [DispId(0x610), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void OLEDrag();
    }

    /// <summary>
    /// TypeLibType 0x26 lacks the Hidden flag, so this is the tree view class that type library
    /// browsers list. It implements the unnumbered TreeView interface.
    /// </summary>
    [ClassInterface((short) 0), ComImport, ComSourceInterfaces("MSComctlLib.ITreeViewEvents\x0000\x0000"), Guid("C74190B6-8589-11D1-B16A-00C0F0283628"), TypeLibType((short) 0x26)]
    public class TreeViewClass : ITreeView, TreeView, ITreeViewEvents_Event
    {
        /// <summary>
        /// The node goes across as a VARIANT by reference, the same as for let_SelectedItem below.
        /// </summary>
        [SpecialName, DispId(1), TypeLibFunc((short) 0x400), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void let_DropHighlight([In, MarshalAs(UnmanagedType.Struct)] ref object ppNode);
        [DispId(3), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void let_ImageList([In, MarshalAs(UnmanagedType.IDispatch)] object ppImageList);
        [SpecialName, DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] IPictureDisp ppMouseIcon);
        [TypeLibFunc((short) 0x400), SpecialName, DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void let_SelectedItem([In, MarshalAs(UnmanagedType.Struct)] ref object ppNode);
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-512)]
        public virtual extern void let_Font([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IFontDisp")] IFontDisp ppFont);
        /// <summary>
        /// HitTest here shares DispId 14 and its marshaling with the other tree view classes, so
        /// late-bound callers reach the same member on any of them.
        /// </summary>
        [DispId(14), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 0x400)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Node HitTest([In] float x, [In] float y);
        [DispId(15), TypeLibFunc((short) 0x400), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetVisibleCount();
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void StartLabelEdit();
        [DispId(-550), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Refresh();
        [TypeLibFunc((short) 0x40), DispId(-552), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AboutBox();
        /// <summary>
        /// DispId 0x610 for OLEDrag is the same in the toolbar class and all three tree view
        /// classes.
        /// </summary>
        [DispId(0x610), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void OLEDrag();
    }
}
