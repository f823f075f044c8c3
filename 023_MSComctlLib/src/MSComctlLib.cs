/*
 * Declares managed COM interop bindings for a set of Windows common controls: creatable classes
 * for progress bars, sliders and status bars, classes for tree nodes and status panels and their
 * collections, the enumerations their properties take, and delegate types for list view event
 * handlers. Every method is an extern InternalCall, so the runtime forwards each call to the
 * underlying COM object using the listed DispId and marshalling attributes, and no logic runs in
 * managed code. The creatable controls raise events through the source interface named in
 * ComSourceInterfaces, which the runtime connects to the matching _Event interface so delegates
 * can be attached. Enum values and DispIds must match the type library because they cross the COM
 * boundary unchanged.
 */
namespace MSComctlLib 
{
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComVisible(false) keeps these handler types out of COM; they only give event callbacks a
    /// managed shape, and ColumnHeader arrives as a COM interface pointer.
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_ColumnClickEventHandler([MarshalAs(UnmanagedType.Interface)] ColumnHeader ColumnHeader);
    
    /// <summary>
    /// Every argument is passed by reference in both directions, so values a handler writes, such
    /// as a new Effect, are visible to the control after the handler returns; x and y are floats
    /// here, unlike the pixel integers of the mouse events.
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_OLEDragDropEventHandler([MarshalAs(UnmanagedType.Interface), In, Out] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y);
    
    [ComVisible(false)]
    public delegate void ListViewEvents_DblClickEventHandler();

    [ComVisible(false)]
    public delegate void ListViewEvents_ItemCheckEventHandler([MarshalAs(UnmanagedType.Interface)] ListItem Item);
    
    /// <summary>
    /// AllowedEffects is by reference, so a handler can narrow the effects before the drag begins.
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_OLEStartDragEventHandler([MarshalAs(UnmanagedType.Interface), In, Out] ref DataObject Data, [In, Out] ref int AllowedEffects);
    
    /// <summary>
    /// Only KeyCode is by reference, so a handler may replace it; Shift is a copy and changes to it
    /// are lost.
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_KeyUpEventHandler(ref short KeyCode, short Shift);

    /// <summary>
    /// Values are stored in the control as plain integers, so renumbering them would change what
    /// the control receives.
    /// </summary>
    [Guid("8E3867A6-8586-11D1-B16A-00C0F0283628")]
    public enum PanelAlignmentConstants
    {
        sbrLeft = 0,
        sbrCenter = 1,
        sbrRight = 2
    }
    
    [ComVisible(false)]
    public delegate void ListViewEvents_ItemClickEventHandler([MarshalAs(UnmanagedType.Interface)] ListItem Item);
    
    [Guid("D8898460-742F-11CF-8AEA-00AA00C00905")]
    public enum OLEDragConstants
    {
        ccOLEDragManual = 0,
        ccOLEDragAutomatic = 1
    }
    
    /// <summary>
    /// Because the type library marks this class licensed, creating it goes through the control's
    /// licensing check and can fail where no license is available. It shares IProgressBar and the
    /// event source with ProgressBarClass but has its own CLSID and is hidden.
    /// </summary>
    [ComImport()]
    [Guid("A0E7BF67-8D30-4620-8825-7111714C7CAB")]
    [TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FCanCreate)]
    [DefaultMember("ControlDefault")]
    [ComSourceInterfaces("MSComctlLib.IProgressBarEvents\0\0")]
    [ClassInterface(ClassInterfaceType.None)]
    public class ProgressBar2Class : IProgressBar, ProgressBar2, IProgressBarEvents_Event
    {
        /// <summary>
        /// A let_ accessor with SpecialName is the by-value property put for DispId 4; the picture
        /// crosses as an IPictureDisp interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(4)]
        public virtual extern void let_MouseIcon([MarshalAs(UnmanagedType.Interface), In(), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppPictureDisp);

        /// <summary>
        /// DispId 1552 is the same on every control class here, so late-bound callers reach OLEDrag
        /// by one id.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1552)]
        public virtual extern void OLEDrag();

        /// <summary>
        /// -552 is the standard OLE stock id for an about box; FHidden hides it from type browsers,
        /// but it stays callable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(-552)]
        public virtual extern void AboutBox();

        /// <summary>
        /// -550 is the stock refresh id; without PreserveSig, a failing HRESULT from the control is
        /// raised as a managed exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-550)]
        public virtual extern void Refresh();
    }
    
    [Guid("8E3867A7-8586-11D1-B16A-00C0F0283628")]
    public enum PanelAutoSizeConstants
    {
        sbrNoAutoSize = 0,
        sbrSpring = 1,
        sbrContents = 2
    }
    
    [ComVisible(false)]
    public delegate void ListViewEvents_KeyDownEventHandler(ref short KeyCode, short Shift);

    /// <summary>
    /// x and y carry the OLE pixel aliases and arrive as integers; Button and Shift are passed by
    /// value, so a handler cannot change them.
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_MouseDownEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    /// <summary>
    /// There are no creation flags; Panel objects are handed out by PanelsClass.Add and get_Item.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("_ObjectDefault")]
    [Guid("8E3867AB-8586-11D1-B16A-00C0F0283628")]
    public class PanelClass : IPanel, Panel
    {
        /// <summary>
        /// UnmanagedType.Struct on an object marshals it as a VARIANT, so any boxed value or COM
        /// object can be stored, and a null reference becomes an empty VARIANT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(14)]
        public virtual extern void let_Tag([MarshalAs(UnmanagedType.Struct), In()] object pvTag);

        /// <summary>
        /// The picture crosses as an IPictureDisp interface, under DispId 9 of the panel interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(9)]
        public virtual extern void let_Picture([MarshalAs(UnmanagedType.Interface), In(), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppPicture);
    }
    
    /// <summary>
    /// Both arguments are by reference, so a handler can change the effect and the cursor choice
    /// that the control reads back.
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_OLEGiveFeedbackEventHandler([In, Out] ref int Effect, [In, Out] ref bool DefaultCursors);

    /// <summary>
    /// KeyAscii is by reference, so a handler can substitute a different character code.
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_KeyPressEventHandler(ref short KeyAscii);

    /// <summary>
    /// Unlike the drop handler, this adds a by-reference State argument; the other arguments match
    /// OLEDragDrop.
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_OLEDragOverEventHandler([MarshalAs(UnmanagedType.Interface), In, Out] ref DataObject Data, [In, Out] ref int Effect, [In, Out] ref short Button, [In, Out] ref short Shift, [In, Out] ref float x, [In, Out] ref float y, [In, Out] ref short State);

    [Guid("8E3867A0-8586-11D1-B16A-00C0F0283628")]
    public enum SbarStyleConstants
    {
        sbrNormal = 0,
        sbrSimple = 1
    }
    
    [Guid("76B523C4-8579-11D1-B16A-00C0F0283628")]
    public enum OrientationConstants
    {
        ccOrientationHorizontal = 0,
        ccOrientationVertical = 1
    }
    
    /// <summary>
    /// Has the same members and DispIds as ProgressBar2Class, but a different CLSID and the
    /// ProgressBar interface, and it is not hidden.
    /// </summary>
    [ComImport()]
    [Guid("35053A22-8589-11D1-B16A-00C0F0283628")]
    [TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("ControlDefault")]
    [ComSourceInterfaces("MSComctlLib.IProgressBarEvents\0\0")]
    public class ProgressBarClass : IProgressBar, ProgressBar, IProgressBarEvents_Event
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(4)]
        public virtual extern void let_MouseIcon([MarshalAs(UnmanagedType.Interface), In(), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppPictureDisp);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1552)]
        public virtual extern void OLEDrag();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(-552)]
        public virtual extern void AboutBox();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-550)]
        public virtual extern void Refresh();
    }
    
    [Guid("8E3867A8-8586-11D1-B16A-00C0F0283628")]
    public enum PanelBevelConstants
    {
        sbrNoBevel = 0,
        sbrInset = 1,
        sbrRaised = 2
    }
    
    /// <summary>
    /// DispIds here belong to the node interface, so Tag is 18 rather than the panel's 14.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("C74190B9-8589-11D1-B16A-00C0F0283628")]
    [DefaultMember("_ObjectDefault")]
    public class NodeClass : INode, Node
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(18)]
        public virtual extern void let_Tag([MarshalAs(UnmanagedType.Struct), In()] object pvTag);

        /// <summary>
        /// Returns an IPictureDisp runtime wrapper; the COM picture is released when the wrapper is
        /// collected or passed to Marshal.ReleaseComObject.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(21)]
        [return: MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")]
        public virtual extern stdole.IPictureDisp CreateDragImage();

        /// <summary>
        /// The bool result is converted from the COM return value by default interop marshalling.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(22)]
        public virtual extern bool EnsureVisible();
    }
    
    [Guid("76B523C3-8579-11D1-B16A-00C0F0283628")]
    public enum ScrollingConstants
    {
        ccScrollingStandard = 0,
        ccScrollingSmooth = 1
    }
    
    /// <summary>
    /// The event source is ISliderEvents, attached through ISliderEvents_Event, and the default
    /// member used by late binding is _Value.
    /// </summary>
    [ComImport()]
    [Guid("F08DF954-8592-11D1-B16A-00C0F0283628")]
    [TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [DefaultMember("_Value")]
    [ComSourceInterfaces("MSComctlLib.ISliderEvents\0\0")]
    public class SliderClass : ISlider, Slider, ISliderEvents_Event
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(12)]
        public virtual extern void let_MouseIcon([MarshalAs(UnmanagedType.Interface), In(), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppMouseIcon);

        /// <summary>
        /// PreserveSig with a void return means a failing HRESULT from the control is not turned
        /// into a managed exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-550)]
        public virtual extern void Refresh();

        /// <summary>
        /// Also PreserveSig, so a failure is not raised as a managed exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(14)]
        public virtual extern void ClearSel();

        /// <summary>
        /// -551 is the stock click id; it is hidden from type browsers but still callable.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-551)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void DoClick();

        /// <summary>
        /// Unlike its PreserveSig neighbours, this method turns a failing HRESULT into a managed
        /// exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1552)]
        public virtual extern void OLEDrag();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-552)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void AboutBox();
    }
    
    [ComVisible(false)]
    public delegate void ListViewEvents_MouseMoveEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    /// <summary>
    /// Implementing IEnumerable lets foreach walk the nodes through the enumerator declared below.
    /// </summary>
    [ComImport()]
    [Guid("0713E8C0-850A-101B-AFC0-4210102A8DA7")]
    [ClassInterface(ClassInterfaceType.None)]
    public class NodesClass : INodes, Nodes, IEnumerable
    {
        
        /// <summary>
        /// All six arguments are optional VARIANTs. C# callers of a COM import can omit them, and
        /// the runtime passes Type.Missing, which reaches the control as a parameter-not-found
        /// VARIANT; for example, Add(Text: "Root") sends only Text and leaves the other five
        /// missing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Node Add([In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Relative, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Relationship, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Key, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Text, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Image, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object SelectedImage);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void Clear();

        /// <summary>
        /// get_Item and set_Item share DispId 4 and form one indexed Item property. Index is a
        /// VARIANT, so the boxed value keeps its type when it reaches the control, and the control
        /// decides which kinds it accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Node get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        /// <summary>
        /// Replaces the entry at Index with the node passed as an interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(4)]
        public virtual extern void set_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, MarshalAs(UnmanagedType.Interface)] Node ppNode);
        /// <summary>
        /// Index uses the same VARIANT form as get_Item.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        /// <summary>
        /// -4 is the standard new-enum id. The custom marshaler wraps the IEnumVARIANT returned by
        /// the control as an IEnumerator, and each item arrives as object, so callers cast it to
        /// Node.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
    
    /// <summary>
    /// Values are contiguous from 0 to 15, then jump to 99 for ccCustom; the integers in between
    /// are not named.
    /// </summary>
    [Guid("76B523C1-8579-11D1-B16A-00C0F0283628")]
    public enum MousePointerConstants
    {
        ccDefault = 0,
        ccArrow = 1,
        ccCross = 2,
        ccIBeam = 3,
        ccIcon = 4,
        ccSize = 5,
        ccSizeNESW = 6,
        ccSizeNS = 7,
        ccSizeNWSE = 8,
        ccSizeEW = 9,
        ccUpArrow = 10,
        ccHourglass = 11,
        ccNoDrop = 12,
        ccArrowHourglass = 13,
        ccArrowQuestion = 14,
        ccSizeAll = 15,
        ccCustom = 99
    }
    
    /// <summary>
    /// Unlike the progress bar and slider classes, this class declares no DefaultMember.
    /// </summary>
    [ComImport()]
    [ComSourceInterfaces("MSComctlLib.IStatusBarEvents\0\0")]
    [TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("627C8B79-918A-4C5C-9E19-20F66BF30B86")]
    public class StatusBar2Class : IStatusBar, StatusBar2, IStatusBarEvents_Event
    {
        /// <summary>
        /// Here the MouseIcon put uses DispId 5, not the progress bar's 4 or the slider's 12,
        /// because ids are assigned per interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(5)]
        public virtual extern void let_MouseIcon([MarshalAs(UnmanagedType.Interface), In(), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppMouseIcon);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-550)]
        public virtual extern void Refresh();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1552)]
        public virtual extern void OLEDrag();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(-552)]
        public virtual extern void AboutBox();
    }

    [ComVisible(false)]
    public delegate void ListViewEvents_MouseUpEventHandler(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);

    /// <summary>
    /// Effect is by reference, so a handler can change it.
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_OLECompleteDragEventHandler([In, Out] ref int Effect);

    /// <summary>
    /// Data and DataFormat are both by reference, so a handler can supply data that the control
    /// reads back.
    /// </summary>
    [ComVisible(false)]
    public delegate void ListViewEvents_OLESetDataEventHandler([MarshalAs(UnmanagedType.Interface), In, Out] ref DataObject Data, [In, Out] ref short DataFormat);

    [Guid("D8898461-742F-11CF-8AEA-00AA00C00905")]
    public enum OLEDropConstants
    {
        ccOLEDropNone = 0,
        ccOLEDropManual = 1
    }

    /// <summary>
    /// ccOLEDropEffectScroll equals int.MinValue, which is only the top bit, so it combines with
    /// the others by bitwise OR: Copy | Scroll is -2147483647. There is no [Flags] attribute, so
    /// ToString on such a combination prints the number.
    /// </summary>
    [Guid("D8898463-742F-11CF-8AEA-00AA00C00905")]
    public enum OLEDropEffectConstants
    {
        ccOLEDropEffectNone = 0,
        ccOLEDropEffectCopy = 1,
        ccOLEDropEffectMove = 2,
        ccOLEDropEffectScroll = -2147483648
    }

    [Guid("8E3867A9-8586-11D1-B16A-00C0F0283628")]
    public enum PanelStyleConstants
    {
        sbrText = 0,
        sbrCaps = 1,
        sbrNum = 2,
        sbrIns = 3,
        sbrScrl = 4,
        sbrTime = 5,
        sbrDate = 6,
        sbrKana = 7
    }

    /// <summary>
    /// Implementing IEnumerable lets foreach walk the panels; there are no creation flags.
    /// </summary>
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("8E3867A5-8586-11D1-B16A-00C0F0283628")]
    public class PanelsClass : IPanels, Panels, IEnumerable
    {
        /// <summary>
        /// Every argument is optional and passed as a VARIANT; any argument a C# caller leaves out
        /// reaches the control as Type.Missing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Panel Add([In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Key, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Text, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Style, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object Picture);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        public virtual extern void Clear();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(4)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern Panel get_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        /// <summary>
        /// Shares DispId 4 with get_Item, so the two form one indexed Item property.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(4)]
        public virtual extern void set_Item([In, MarshalAs(UnmanagedType.Struct)] ref object Index, [In, MarshalAs(UnmanagedType.Interface)] Panel ppPanel);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(5)]
        public virtual extern void Remove([In, MarshalAs(UnmanagedType.Struct)] ref object Index);
        /// <summary>
        /// Unlike NodesClass, FHidden marks this enumerator hidden; it still backs foreach through
        /// the same custom marshaler.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }

    [Guid("1EFB6592-857C-11D1-B16A-00C0F0283628")]
    public enum PlacementConstants
    {
        tabPlacementTop = 0,
        tabPlacementBottom = 1,
        tabPlacementLeft = 2,
        tabPlacementRight = 3
    }

    /// <summary>
    /// Hidden counterpart of SliderClass, with its own CLSID and the Slider2 interface but the same
    /// members and DispIds.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("MSComctlLib.ISliderEvents\0\0")]
    [Guid("0B314611-2C19-4AB4-8513-A6EEA569D3C4")]
    [DefaultMember("_Value")]
    public class Slider2Class : ISlider, Slider2, ISliderEvents_Event
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [SpecialName]
        [DispId(12)]
        public virtual extern void let_MouseIcon([MarshalAs(UnmanagedType.Interface), In(), ComAliasName("stdole.IPictureDisp")] stdole.IPictureDisp ppMouseIcon);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-550)]
        public virtual extern void Refresh();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(14)]
        public virtual extern void ClearSel();

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        [DispId(-551)]
        public virtual extern void DoClick();

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1552)]
        public virtual extern void OLEDrag();

        /// <summary>
        /// PreserveSig with a void return, so a failure from the control's about box is not raised
        /// as an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-552)]
        [TypeLibFunc(TypeLibFuncFlags.FHidden)]
        public virtual extern void AboutBox();
    }
}
