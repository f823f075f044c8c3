namespace MSComctlLib
{
    using System;
    using System.Collections;
    using stdole;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComEventInterface(typeof(IProgressBarEvents), typeof(IProgressBarEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface IProgressBarEvents_Event
    {
    }

    [ComEventInterface(typeof(ISliderEvents), typeof(ISliderEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface ISliderEvents_Event
    {
    }

    [ComEventInterface(typeof(IStatusBarEvents), typeof(IStatusBarEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface IStatusBarEvents_Event
    {
    }

    [ComEventInterface(typeof(ITabStripEvents), typeof(ITabStripEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface ITabStripEvents_Event
    {
    }

    [ComEventInterface(typeof(IToolbarEvents), typeof(IToolbarEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface IToolbarEvents_Event
    {
    }

    [ComEventInterface(typeof(ITreeViewEvents), typeof(ITreeViewEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface ITreeViewEvents_Event
    {
    }

    [ComImport, Guid("C74190B8-8589-11D1-B16A-00C0F0283628"), CoClass(typeof(NodeClass))]
    public interface Node : INode
    {
    }

    [ComImport, Guid("C74190B7-8589-11D1-B16A-00C0F0283628"), CoClass(typeof(NodesClass))]
    public interface Nodes : INodes
    {
    }

    [ComImport, Guid("8E3867AA-8586-11D1-B16A-00C0F0283628"), CoClass(typeof(PanelClass))]
    public interface Panel : IPanel
    {
    }

    [ComImport, Guid("8E3867A4-8586-11D1-B16A-00C0F0283628"), CoClass(typeof(PanelsClass))]
    public interface Panels : IPanels
    {
    }

    [ComImport, Guid("C3CA3741-63FF-442C-BDB9-DB65E2402801"), CoClass(typeof(ProgressBarClass))]
    public interface ProgressBar : IProgressBar, IProgressBarEvents_Event
    {
    }

    [ComImport, Guid("C3CA3741-63FF-442C-BDB9-DB65E2402801"), CoClass(typeof(ProgressBar2Class))]
    public interface ProgressBar2 : IProgressBar, IProgressBarEvents_Event
    {
    }

    [ComImport, Guid("99A946DB-CF0D-4560-90EA-7CA9164E58A5"), CoClass(typeof(SliderClass))]
    public interface Slider : ISlider, ISliderEvents_Event
    {
    }

    [ComImport, Guid("99A946DB-CF0D-4560-90EA-7CA9164E58A5"), CoClass(typeof(Slider2Class))]
    public interface Slider2 : ISlider, ISliderEvents_Event
    {
    }

    [ComImport, Guid("B1EEBF89-9338-43A4-A61D-58920D1F5B4D"), CoClass(typeof(StatusBarClass))]
    public interface StatusBar : IStatusBar, IStatusBarEvents_Event
    {
    }

    [ComImport, Guid("B1EEBF89-9338-43A4-A61D-58920D1F5B4D"), CoClass(typeof(StatusBar2Class))]
    public interface StatusBar2 : IStatusBar, IStatusBarEvents_Event
    {
    }

    [ComImport, Guid("B1EEBF89-9338-43A4-A61D-58920D1F5B4D"), CoClass(typeof(StatusBar3Class))]
    public interface StatusBar3 : IStatusBar, IStatusBarEvents_Event
    {
    }

    [ComImport, Guid("58DCBAFC-AB14-4F16-8661-D2D772F220F8"), CoClass(typeof(TabClass))]
    public interface Tab : ITab
    {
    }

    [ComImport, Guid("3AA625C0-8E0B-4082-8112-9102E6073638"), CoClass(typeof(TabStripClass))]
    public interface TabStrip : ITabStrip, ITabStripEvents_Event
    {
    }

    [ComImport, Guid("3AA625C0-8E0B-4082-8112-9102E6073638"), CoClass(typeof(TabStrip2Class))]
    public interface TabStrip2 : ITabStrip, ITabStripEvents_Event
    {
    }

    [ComImport, Guid("3AA625C0-8E0B-4082-8112-9102E6073638"), CoClass(typeof(TabStrip3Class))]
    public interface TabStrip3 : ITabStrip, ITabStripEvents_Event
    {
    }

    [ComImport, Guid("A720F8DD-D788-4E9A-BC2B-D16E5F3106D0"), CoClass(typeof(TabsClass))]
    public interface Tabs : ITabs
    {
    }

    [ComImport, Guid("74AAA954-6825-42F9-910D-4E3CCD1F3C45"), CoClass(typeof(ToolbarClass))]
    public interface Toolbar : IToolbar, IToolbarEvents_Event
    {
    }

    [ComImport, Guid("74AAA954-6825-42F9-910D-4E3CCD1F3C45"), CoClass(typeof(Toolbar2Class))]
    public interface Toolbar2 : IToolbar, IToolbarEvents_Event
    {
    }

    [ComImport, Guid("74AAA954-6825-42F9-910D-4E3CCD1F3C45"), CoClass(typeof(Toolbar3Class))]
    public interface Toolbar3 : IToolbar, IToolbarEvents_Event
    {
    }

    [ComImport, Guid("84F9D2EF-ECA9-450C-B070-756A0D8CC624"), CoClass(typeof(TreeViewClass))]
    public interface TreeView : ITreeView, ITreeViewEvents_Event
    {
    }

    [ComImport, Guid("84F9D2EF-ECA9-450C-B070-756A0D8CC624"), CoClass(typeof(TreeView2Class))]
    public interface TreeView2 : ITreeView, ITreeViewEvents_Event
    {
    }

    [ComImport, Guid("84F9D2EF-ECA9-450C-B070-756A0D8CC624"), CoClass(typeof(TreeView3Class))]
    public interface TreeView3 : ITreeView, ITreeViewEvents_Event
    {
    }

    /// <summary>
    /// Default interface of ProgressBarClass, with the members the class implements. The files hold no IID
    /// for it, so the one here is this declaration's own, and it is declared dispatch-only.
    /// </summary>
    [ComImport, Guid("C3CA3741-63FF-442C-BDB9-DB65E2402801"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IProgressBar
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(4)]
        void let_MouseIcon([MarshalAs(UnmanagedType.Interface), In(), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppPictureDisp);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1552)]
        void OLEDrag();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(-552)]
        void AboutBox();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-550)]
        void Refresh();
    }

    /// <summary>
    /// Default interface of SliderClass, with the members the class implements. The files hold no IID
    /// for it, so the one here is this declaration's own, and it is declared dispatch-only.
    /// </summary>
    [ComImport, Guid("99A946DB-CF0D-4560-90EA-7CA9164E58A5"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface ISlider
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(12)]
        void let_MouseIcon([MarshalAs(UnmanagedType.Interface), In(), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppMouseIcon);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-550)]
        void Refresh();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(14)]
        void ClearSel();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-551)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void DoClick();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1552)]
        void OLEDrag();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-552)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        void AboutBox();
    }

    /// <summary>
    /// Default interface of StatusBarClass, with the members the class implements. The files hold no IID
    /// for it, so the one here is this declaration's own, and it is declared dispatch-only.
    /// </summary>
    [ComImport, Guid("B1EEBF89-9338-43A4-A61D-58920D1F5B4D"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IStatusBar
    {

        [System.Runtime.InteropServices.DispId(5)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void let_MouseIcon(
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.ComAliasName("stdole.IPictureDisp")]
            stdole.IPictureDisp ppMouseIcon);

        [System.Runtime.InteropServices.DispId(-550)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Refresh();

        [System.Runtime.InteropServices.DispId(1552)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void OLEDrag();

        [System.Runtime.InteropServices.DispId(-552)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void AboutBox();
    }

    /// <summary>
    /// Default interface of TabClass, with the members the class implements. The files hold no IID
    /// for it, so the one here is this declaration's own, and it is declared dispatch-only.
    /// </summary>
    [ComImport, Guid("58DCBAFC-AB14-4F16-8661-D2D772F220F8"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface ITab
    {

        [System.Runtime.InteropServices.DispId(1)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void let_Tag(
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
            object pvTag);
    }

    /// <summary>
    /// Default interface of TabStripClass, with the members the class implements. The files hold no IID
    /// for it, so the one here is this declaration's own, and it is declared dispatch-only.
    /// </summary>
    [ComImport, Guid("3AA625C0-8E0B-4082-8112-9102E6073638"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface ITabStrip
    {

        [System.Runtime.InteropServices.DispId(5)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void let_MouseIcon(
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.ComAliasName("stdole.IPictureDisp")]
            stdole.IPictureDisp ppMouseIcon);

        [System.Runtime.InteropServices.DispId(13)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void let_ImageList(
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
            object ppImageList);

        [System.Runtime.InteropServices.DispId(15)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FNonBrowsable)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void let_SelectedItem(
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
            ref object ppSelectedItem);

        [System.Runtime.InteropServices.DispId(-550)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Refresh();

        [System.Runtime.InteropServices.DispId(1552)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void OLEDrag();

        [System.Runtime.InteropServices.DispId(-552)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void AboutBox();

        [System.Runtime.InteropServices.DispId(22)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void DeselectAll();
    }

    /// <summary>
    /// Default interface of TabsClass, with the members the class implements. The files hold no IID
    /// for it, so the one here is this declaration's own, and it is declared dispatch-only.
    /// </summary>
    [ComImport, Guid("A720F8DD-D788-4E9A-BC2B-D16E5F3106D0"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface ITabs : IEnumerable
    {

        [System.Runtime.InteropServices.DispId(2)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        MSComctlLib.Tab get_Item(
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
            ref object pvIndex);

        [System.Runtime.InteropServices.DispId(2)]
        [System.Runtime.CompilerServices.SpecialName]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void set_Item(
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
            ref object pvIndex, 
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            MSComctlLib.Tab ppTab);

        [System.Runtime.InteropServices.DispId(3)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Remove(
            [System.Runtime.InteropServices.In()]
            [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
            ref object pvIndex);

        [System.Runtime.InteropServices.DispId(4)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void Clear();

        [System.Runtime.InteropServices.DispId(5)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        MSComctlLib.Tab Add(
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

        [System.Runtime.InteropServices.DispId(-4)]
        [System.Runtime.InteropServices.TypeLibFunc(System.Runtime.InteropServices.TypeLibFuncFlags.FHidden)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=" +
            "b03f5f7f11d50a3a")]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        new System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    /// Default interface of ToolbarClass, with the members the class implements. The files hold no IID
    /// for it, so the one here is this declaration's own, and it is declared dispatch-only.
    /// </summary>
    [ComImport, Guid("74AAA954-6825-42F9-910D-4E3CCD1F3C45"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IToolbar
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(4)]
        void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] IPictureDisp ppMouseIcon);
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName]
        void let_ImageList([In, MarshalAs(UnmanagedType.IDispatch)] object ppImageList);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-550)]
        void Refresh();
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Customize();
        [DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveToolbar([In, MarshalAs(UnmanagedType.BStr)] string Key, [In, MarshalAs(UnmanagedType.BStr)] string Subkey, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        [DispId(12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void RestoreToolbar([In, MarshalAs(UnmanagedType.BStr)] string Key, [In, MarshalAs(UnmanagedType.BStr)] string Subkey, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        [DispId(0x610), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OLEDrag();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 0x40), DispId(-552)]
        void AboutBox();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x11), SpecialName]
        void let_DisabledImageList([In, MarshalAs(UnmanagedType.IDispatch)] object ppDisabledImageList);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(0x12)]
        void let_HotImageList([In, MarshalAs(UnmanagedType.IDispatch)] object ppHotImageList);
    }

    /// <summary>
    /// Default interface of TreeViewClass, with the members the class implements. The files hold no IID
    /// for it, so the one here is this declaration's own, and it is declared dispatch-only.
    /// </summary>
    [ComImport, Guid("84F9D2EF-ECA9-450C-B070-756A0D8CC624"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface ITreeView
    {
        [SpecialName, DispId(1), TypeLibFunc((short) 0x400), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void let_DropHighlight([In, MarshalAs(UnmanagedType.Struct)] ref object ppNode);
        [DispId(3), SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void let_ImageList([In, MarshalAs(UnmanagedType.IDispatch)] object ppImageList);
        [SpecialName, DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] IPictureDisp ppMouseIcon);
        [TypeLibFunc((short) 0x400), SpecialName, DispId(11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void let_SelectedItem([In, MarshalAs(UnmanagedType.Struct)] ref object ppNode);
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-512)]
        void let_Font([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IFontDisp")] IFontDisp ppFont);
        [DispId(14), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), TypeLibFunc((short) 0x400)]
        [return: MarshalAs(UnmanagedType.Interface)]
        Node HitTest([In] float x, [In] float y);
        [DispId(15), TypeLibFunc((short) 0x400), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetVisibleCount();
        [DispId(0x10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void StartLabelEdit();
        [DispId(-550), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Refresh();
        [TypeLibFunc((short) 0x40), DispId(-552), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AboutBox();
        [DispId(0x610), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OLEDrag();
    }

    /// <summary>
    /// Events source interface named by the controls' ComSourceInterfaces; the files declare
    /// none of its events, so it is empty, and its IID is this declaration's own.
    /// </summary>
    [ComImport, Guid("9D0B38F5-7E2F-46D4-A117-FEC4BD948F8F"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IProgressBarEvents
    {
    }

    /// <summary>
    /// Event provider of IProgressBarEvents: with no events declared there is no connection to make.
    /// </summary>
    internal sealed class IProgressBarEvents_EventProvider : IProgressBarEvents_Event, IDisposable
    {
        public IProgressBarEvents_EventProvider(object pContainer)
        {
        }

        public void Dispose()
        {
        }
    }

    /// <summary>
    /// Events source interface named by the controls' ComSourceInterfaces; the files declare
    /// none of its events, so it is empty, and its IID is this declaration's own.
    /// </summary>
    [ComImport, Guid("59662CFA-4B4D-45E7-9EDE-C2AC2556FA47"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface ISliderEvents
    {
    }

    /// <summary>
    /// Event provider of ISliderEvents: with no events declared there is no connection to make.
    /// </summary>
    internal sealed class ISliderEvents_EventProvider : ISliderEvents_Event, IDisposable
    {
        public ISliderEvents_EventProvider(object pContainer)
        {
        }

        public void Dispose()
        {
        }
    }

    /// <summary>
    /// Events source interface named by the controls' ComSourceInterfaces; the files declare
    /// none of its events, so it is empty, and its IID is this declaration's own.
    /// </summary>
    [ComImport, Guid("79AE2275-959C-46F3-8087-2FD3B2DC4F27"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IStatusBarEvents
    {
    }

    /// <summary>
    /// Event provider of IStatusBarEvents: with no events declared there is no connection to make.
    /// </summary>
    internal sealed class IStatusBarEvents_EventProvider : IStatusBarEvents_Event, IDisposable
    {
        public IStatusBarEvents_EventProvider(object pContainer)
        {
        }

        public void Dispose()
        {
        }
    }

    /// <summary>
    /// Events source interface named by the controls' ComSourceInterfaces; the files declare
    /// none of its events, so it is empty, and its IID is this declaration's own.
    /// </summary>
    [ComImport, Guid("90F9762F-D711-49AF-B3A5-975DAB298F43"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface ITabStripEvents
    {
    }

    /// <summary>
    /// Event provider of ITabStripEvents: with no events declared there is no connection to make.
    /// </summary>
    internal sealed class ITabStripEvents_EventProvider : ITabStripEvents_Event, IDisposable
    {
        public ITabStripEvents_EventProvider(object pContainer)
        {
        }

        public void Dispose()
        {
        }
    }

    /// <summary>
    /// Events source interface named by the controls' ComSourceInterfaces; the files declare
    /// none of its events, so it is empty, and its IID is this declaration's own.
    /// </summary>
    [ComImport, Guid("5B59A40E-23A0-42BE-B291-7AA292CF99D3"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IToolbarEvents
    {
    }

    /// <summary>
    /// Event provider of IToolbarEvents: with no events declared there is no connection to make.
    /// </summary>
    internal sealed class IToolbarEvents_EventProvider : IToolbarEvents_Event, IDisposable
    {
        public IToolbarEvents_EventProvider(object pContainer)
        {
        }

        public void Dispose()
        {
        }
    }

    /// <summary>
    /// Events source interface named by the controls' ComSourceInterfaces; the files declare
    /// none of its events, so it is empty, and its IID is this declaration's own.
    /// </summary>
    [ComImport, Guid("8FABBEDC-D122-49EC-861A-6EDBF0CF280C"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface ITreeViewEvents
    {
    }

    /// <summary>
    /// Event provider of ITreeViewEvents: with no events declared there is no connection to make.
    /// </summary>
    internal sealed class ITreeViewEvents_EventProvider : ITreeViewEvents_Event, IDisposable
    {
        public ITreeViewEvents_EventProvider(object pContainer)
        {
        }

        public void Dispose()
        {
        }
    }

    /// <summary>
    /// The list view's item types, as the list view interfaces return them. No coclass for them
    /// is in the files, so they carry no CoClass.
    /// </summary>
    [ComImport, Guid("BDD1F04E-858B-11D1-B16A-00C0F0283628")]
    public interface ListItem : IListItem
    {
    }

    [ComImport, Guid("BDD1F055-858B-11D1-B16A-00C0F0283628")]
    public interface ListSubItem : IListSubItem
    {
    }

    /// <summary>
    /// An image of an image list; the files declare none of its members, so it is empty, and its
    /// IID is this declaration's own.
    /// </summary>
    [ComImport, Guid("DA6AE92E-3668-4C67-8472-7DC9F6E580CF"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface ListImage
    {
    }

    /// <summary>
    /// A list view column header; the files declare none of its members, so it is empty, and its
    /// IID is this declaration's own.
    /// </summary>
    [ComImport, Guid("E83BF66C-7560-4DD1-9DDC-56D8D3C8062E"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface ColumnHeader
    {
    }

    /// <summary>
    /// The OLE drag-and-drop data object; the files declare none of its members, so it is empty, and its
    /// IID is this declaration's own.
    /// </summary>
    [ComImport, Guid("1ACD9C9B-7B26-43ED-B5DD-6CAEB21B02F7"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface DataObject
    {
    }

}
