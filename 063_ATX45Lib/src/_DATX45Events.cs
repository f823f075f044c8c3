/*
 * Declares the COM dispatch interface, identified by its GUID, through which an event source calls
 * out to a listener. Each method is one event and is matched by its DispId, not by its name.
 * Parameters passed by ref arrive as by-reference arguments, so a listener can change them and the
 * caller sees the new value. By-value parameters are input only, and strings are marshalled as
 * BSTRs.
 */
namespace ATX45Lib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// With InterfaceIsIDispatch, calls arrive through IDispatch::Invoke, so the DispId values
    /// below, not the order of the methods, decide which method receives a call.
    /// </summary>
    [ComImport, TypeLibType(TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("DA78A7E5-C60A-11D4-A094-00104B2A8CCD")]
    public interface _DATX45Events
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(1)]
        void ATXChange(ref int ChangedMask, ref int Param1, ref int Param2);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        void ATXError(ref short ATXErrorCode, [MarshalAs(UnmanagedType.BStr)] ref string ATXErrorMessage);
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ATXGet(ref short flag, [MarshalAs(UnmanagedType.BStr)] ref string UserStr);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(4)]
        void ATXPut(ref short flag, [MarshalAs(UnmanagedType.BStr)] ref string UserStr);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        void ATXVScrollClick(ref int ScrollVert);
        /// <summary>
        /// -600 is the standard OLE stock DispId for Click, and -601 through -607 below are the
        /// stock ids for DblClick, KeyDown, KeyPress, KeyUp, MouseDown, MouseMove and MouseUp.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-600)]
        void Click();
        [DispId(-601), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DblClick();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        void DropFile(ref int x, ref int y, [MarshalAs(UnmanagedType.BStr)] ref string fName, ref short FIndex);
        [DispId(7), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DropFileStart(ref int x, ref int y, ref short FNumber);
        [DispId(8), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ExternOleAction(ref short OleAction, [MarshalAs(UnmanagedType.BStr)] ref string OleServer, ref int OleCtl, ref int OleNumber, ref short IntParam, ref int LongParam, [MarshalAs(UnmanagedType.BStr)] ref string StrParam);
        /// <summary>
        /// Only KeyCode is by reference; Shift comes by value, so a listener's change to Shift is
        /// not returned.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-602)]
        void KeyDown(ref short KeyCode, short Shift);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-603)]
        void KeyPress(ref short KeyAscii);
        [DispId(-604), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void KeyUp(ref short KeyCode, short Shift);
        /// <summary>
        /// The mouse events take every argument by value, and x and y carry the stdole
        /// pixel-position aliases in the type library.
        /// </summary>
        [DispId(-605), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseDown(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        [DispId(-606), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseMove(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        [DispId(-607), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MouseUp(short Button, short Shift, [ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        [DispId(9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void PrintEndPage(ref short PageNumber, ref short SkipEndPageFlag);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(10)]
        void PrintStartPage(ref short PageNumber, ref int TopIndent, ref int LeftIndent);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(11)]
        void PrintThisPage(ref short PageNumber, [MarshalAs(UnmanagedType.BStr)] ref string DialogString, ref short SkipPageFlag);
        [DispId(12), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ATXHScrollClick(ref int ScrollHorz);
        /// <summary>
        /// Allow is the only by-reference argument, so it is the one value a listener can hand
        /// back; Operation and the two tag numbers are input only.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(13)]
        void TagProtectionFault(short Operation, int HTag, int NTag, ref bool Allow);
        [DispId(14), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ATXHtmlEndParsing();
        [DispId(15), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ATXHtmlTag(ref int iPrg, ref short iChr, [MarshalAs(UnmanagedType.BStr)] ref string HtmlTag);
        /// <summary>
        /// 0x10, 0x11 and 0x12 continue the custom numbering as 16, 17 and 18 after DispId 15.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x10)]
        void ATXRtfTag(ref int iPrg, ref short iChr, [MarshalAs(UnmanagedType.BStr)] ref string RtfTag);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x11)]
        void ATXHtmlDeleteUnknownTag(ref bool Allow, [MarshalAs(UnmanagedType.BStr)] string TagName, int par, short Pos);
        /// <summary>
        /// ATXHtmlTag passes its three values by reference, but this event passes them by value, so
        /// a listener can read them but not change them.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x12)]
        void HtmlTagFound(int iPrg, short iChr, [MarshalAs(UnmanagedType.BStr)] string HtmlTag);
    }
}
