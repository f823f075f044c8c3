/*
 * Declares managed COM interfaces for list-view, list-item, status-panel, image-list and tree-node
 * objects so .NET code can call into a common-controls type library. Each interface is tied to its
 * COM identity by its Guid, and each member carries the DispId that late-bound callers use for it.
 * The collection interfaces follow one pattern: Add and get_Item take VARIANT arguments,
 * GetEnumerator is wrapped by a custom marshaler so foreach works, and Clear and Remove change the
 * control's contents. The item interfaces add drag images, EnsureVisible and a Tag setter.
 */
namespace MSComctlLib
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Security.Permissions;
    using stdole;

    /// <summary>
    /// The only member here is a by-value put of Tag; the argument is marshaled as a VARIANT, so a
    /// number, a string or null can be stored.
    /// </summary>
    [ComImport, DefaultMember("Default"), Guid("BDD1F055-858B-11D1-B16A-00C0F0283628"), TypeLibType((short) 0x10c0)]
    public interface IListSubItem
    {
        [DispId(8), SpecialName]
        void let_Tag([In, MarshalAs(UnmanagedType.Struct)] object pvTag);
    }

    [ComImport, TypeLibType((short) 0x10c0), Guid("BDD1F053-858B-11D1-B16A-00C0F0283628")]
    public interface IListSubItems : IEnumerable
    {
        /// <summary>
        /// Every argument is an optional VARIANT passed by reference, so the caller passes ref
        /// variables (or Type.Missing for a skipped one) and the control reads each argument's
        /// runtime type; the new ListSubItem is returned.
        /// </summary>
        [DispId(2)]
        ListSubItem Add([In, MarshalAs(UnmanagedType.Struct), Optional] ref object Index, [In, MarshalAs(UnmanagedType.Struct), Optional] ref object Key, [In, MarshalAs(UnmanagedType.Struct), Optional] ref object Text, [In, MarshalAs(UnmanagedType.Struct), Optional] ref object ReportIcon, [In, MarshalAs(UnmanagedType.Struct), Optional] ref object ToolTipText);

        [DispId(3)]
        void Clear();

        /// <summary>
        /// DispId -4 is the standard new-enumerator ID; the IEnumVARIANT returned by the control is
        /// wrapped as an IEnumerator by EnumeratorToEnumVariantMarshaler, which is what lets the
        /// interface satisfy IEnumerable.
        /// </summary>
        [DispId(-4), TypeLibFunc((short) 0x40)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();

        /// <summary>
        /// SpecialName marks this as the getter of the Item property, but since no property is
        /// declared it is called as a plain method; Index is a VARIANT by reference, as in Remove.
        /// </summary>
        [DispId(4), SpecialName]
        ListSubItem get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);

        [DispId(5)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
    }

    [ComImport, Guid("BDD1F04E-858B-11D1-B16A-00C0F0283628"), TypeLibType((short) 0x10d0)]
    public interface IListItem
    {
        /// <summary>
        /// ComAliasName keeps the type-library alias, so the result is the stdole IPictureDisp
        /// wrapper.
        /// </summary>
        [DispId(14)]
        [return: ComAliasName("stdole.IPictureDisp")]
        IPictureDisp CreateDragImage();

        /// <summary>
        /// The bool return is marshaled from a VARIANT_BOOL, the COM interop default for a bool
        /// return.
        /// </summary>
        [DispId(15)]
        bool EnsureVisible();

        /// <summary>
        /// Same by-value Tag put as on the sub-item, under a different DispId.
        /// </summary>
        [DispId(9), SpecialName]
        void let_Tag([In, MarshalAs(UnmanagedType.Struct)] object pvTag);
    }

    [ComImport, TypeLibType((short) 0x10d0), Guid("BDD1F04C-858B-11D1-B16A-00C0F0283628")]
    public interface IListItems : IEnumerable
    {
        /// <summary>
        /// Icon and SmallIcon sit after Text, so a positional caller must fill or skip Index, Key
        /// and Text before giving an icon.
        /// </summary>
        [DispId(2)]
        ListItem Add([In, MarshalAs(UnmanagedType.Struct), Optional] ref object Index, [In, MarshalAs(UnmanagedType.Struct), Optional] ref object Key, [In, MarshalAs(UnmanagedType.Struct), Optional] ref object Text, [In, MarshalAs(UnmanagedType.Struct), Optional] ref object Icon, [In, MarshalAs(UnmanagedType.Struct), Optional] ref object SmallIcon);

        [DispId(3)]
        void Clear();

        [DispId(-4), TypeLibFunc((short) 0x40)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();

        [DispId(4), SpecialName]
        ListItem get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);

        [DispId(5)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
    }

    [ComImport, TypeLibType((short) 0x10d0), Guid("BDD1F049-858B-11D1-B16A-00C0F0283628")]
    public interface IListView
    {
        /// <summary>
        /// The search text goes as a BSTR; Where, Index and fPartial are optional VARIANTs by
        /// reference that the caller can leave missing.
        /// </summary>
        [DispId(19)]
        ListItem FindItem([In, MarshalAs(UnmanagedType.BStr)] string sz, [In, MarshalAs(UnmanagedType.Struct), Optional] ref object Where, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object fPartial);

        [DispId(20)]
        ListItem GetFirstVisible();

        /// <summary>
        /// The coordinates are passed by value as floats; the hit item comes back as a ListItem.
        /// </summary>
        [DispId(21), TypeLibFunc((short) 0x400)]
        ListItem HitTest([In] float x, [In] float y);

        /// <summary>
        /// With PreserveSig and a void return, a failing HRESULT from AboutBox or Refresh is not
        /// turned into an exception.
        /// </summary>
        [DispId(-552), PreserveSig, TypeLibFunc((short) 0x40)]
        void AboutBox();

        [DispId(1552)]
        void OLEDrag();

        [DispId(-550), PreserveSig]
        void Refresh();

        /// <summary>
        /// The image-list setters take any IDispatch object, so the type check is left to the COM
        /// side rather than the C# compiler.
        /// </summary>
        [DispId(32), SpecialName]
        void let_ColumnHeaderIcons([In, MarshalAs(UnmanagedType.IDispatch)] object ppImageList);

        [DispId(6), SpecialName]
        void let_Icons([In, MarshalAs(UnmanagedType.IDispatch)] object ppIcons);

        /// <summary>
        /// DropHighlight and SelectedItem take the item inside a VARIANT by reference rather than
        /// as a typed interface.
        /// </summary>
        [DispId(3), TypeLibFunc((short) 0x400), SpecialName]
        void let_DropHighlight([In, MarshalAs(UnmanagedType.Struct)] ref object ppIListItem);

        /// <summary>
        /// The picture goes as an IPictureDisp interface pointer, the same as the mouse-icon
        /// setter.
        /// </summary>
        [DispId(31), SpecialName]
        void let_Picture([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] IPictureDisp ppPictureDisp);

        [DispId(13), TypeLibFunc((short) 0x400), SpecialName]
        void let_SelectedItem([In, MarshalAs(UnmanagedType.Struct)] ref object ppListItem);

        [DispId(14), SpecialName]
        void let_SmallIcons([In, MarshalAs(UnmanagedType.IDispatch)] object ppImageList);

        [DispId(10), SpecialName]
        void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] IPictureDisp ppMouseIcon);

        [DispId(22)]
        void StartLabelEdit();
    }

    [ComImport, Guid("8E3867A4-8586-11D1-B16A-00C0F0283628"), TypeLibType((short) 0x10d0)]
    public interface IPanels : IEnumerable
    {
        /// <summary>
        /// Style and Picture come after Text, so a positional caller must supply or skip the
        /// earlier arguments first.
        /// </summary>
        [DispId(2)]
        Panel Add([In, MarshalAs(UnmanagedType.Struct), Optional] ref object Index, [In, MarshalAs(UnmanagedType.Struct), Optional] ref object Key, [In, MarshalAs(UnmanagedType.Struct), Optional] ref object Text, [In, MarshalAs(UnmanagedType.Struct), Optional] ref object Style, [In, MarshalAs(UnmanagedType.Struct), Optional] ref object Picture);

        [DispId(3)]
        void Clear();

        [DispId(-4), TypeLibFunc((short) 0x40)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();

        [DispId(4), SpecialName]
        Panel get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);

        /// <summary>
        /// Shares DispId 4 with get_Item because both are accessors of the same Item property; the
        /// set_ form takes an interface reference instead of a copied value.
        /// </summary>
        [DispId(4), SpecialName]
        void set_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, MarshalAs(UnmanagedType.Interface)] Panel ppPanel);

        [DispId(5)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
    }

    [DefaultMember("_ObjectDefault"), ComImport, Guid("8E3867AA-8586-11D1-B16A-00C0F0283628"), TypeLibType((short) 0x10d0)]
    public interface IPanel
    {
        /// <summary>
        /// Picture and Tag puts use the same by-value pattern as the list interfaces.
        /// </summary>
        [DispId(9), SpecialName]
        void let_Picture([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] IPictureDisp ppPicture);

        [DispId(14), SpecialName]
        void let_Tag([In, MarshalAs(UnmanagedType.Struct)] object pvTag);
    }

    [ComImport, Guid("2C247F21-8591-11D1-B16A-00C0F0283628"), TypeLibType((short) 0x10d0)]
    public interface IImageList
    {
        /// <summary>
        /// MethodImpl with InternalCall and Runtime means the runtime supplies the body as a COM
        /// call stub; Overlay takes two VARIANT keys by reference and returns an IPictureDisp.
        /// </summary>
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: ComAliasName("stdole.IPictureDisp")]
        IPictureDisp Overlay([In, MarshalAs(UnmanagedType.Struct)] ref object Key1, [In, MarshalAs(UnmanagedType.Struct)] ref object Key2);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-552), TypeLibFunc((short) 0x40)]
        void AboutBox();
    }

    [ComImport, TypeLibType((short) 0x10d0), Guid("2C247F24-8591-11D1-B16A-00C0F0283628")]
    public interface IImages : IEnumerable
    {
        /// <summary>
        /// Takes only Index, Key and Picture, each an optional VARIANT by reference, and returns
        /// the new ListImage.
        /// </summary>
        [DispId(2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        ListImage Add([In, MarshalAs(UnmanagedType.Struct), Optional] ref object Index, [In, MarshalAs(UnmanagedType.Struct), Optional] ref object Key, [In, MarshalAs(UnmanagedType.Struct), Optional] ref object Picture);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        void Clear();
        [TypeLibFunc((short) 0x40), DispId(-4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4), SpecialName]
        ListImage get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        /// <summary>
        /// Puts a ListImage by reference under the same DispId as get_Item.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4), SpecialName]
        void set_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, MarshalAs(UnmanagedType.Interface)] ListImage Item);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
    }

    [Guid("C74190B7-8589-11D1-B16A-00C0F0283628"), TypeLibType((short) 0x10D0), ComImport]
    public interface INodes : IEnumerable
    {
        /// <summary>
        /// Relative and Relationship come before Key and Text, so a caller adding a root node still
        /// passes those two first, as missing values.
        /// </summary>
        [DispId(2)]
        Node Add([In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Relative, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Relationship, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Key, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Text, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Image, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object SelectedImage);

        [DispId(3)]
        void Clear();

        /// <summary>
        /// Wrapped by the same enumerator marshaler as the other collections, so foreach over the
        /// nodes works.
        /// </summary>
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();

        [DispId(4), SpecialName]
        Node get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);

        /// <summary>
        /// Replaces the node at Index with a Node interface reference, sharing DispId 4 with
        /// get_Item.
        /// </summary>
        [SpecialName, DispId(4)]
        void set_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, MarshalAs(UnmanagedType.Interface)] Node ppNode);

        [DispId(5)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
    }

    [DefaultMember("_ObjectDefault"), Guid("C74190B8-8589-11D1-B16A-00C0F0283628"), ComImport, TypeLibType((short) 0x10D0)]
    public interface INode
    {
        [DispId(21)]
        [return: ComAliasName("stdole.IPictureDisp")]
        IPictureDisp CreateDragImage();

        /// <summary>
        /// Returns the control's result as a bool, marshaled like the list item's EnsureVisible.
        /// </summary>
        [DispId(22)]
        bool EnsureVisible();

        /// <summary>
        /// Stores a VARIANT value as the node's Tag.
        /// </summary>
        [DispId(18), SpecialName]
        void let_Tag([In, MarshalAs(UnmanagedType.Struct)] object pvTag);
    }
}
