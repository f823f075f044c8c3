/*
 * Declares the dispatch-only COM interface through which every command reaches the control.
 * Because it is InterfaceIsIDispatch, the runtime does not call through a vtable; it invokes each
 * member with IDispatch::Invoke using the DispId on the declaration, so the DispIds decide which
 * native routine runs. Omni3000AppBarClass implements this interface with the same 22 DispIds, and
 * the two lists must stay in step. Strings travel as BSTRs and numbers as 32-bit ints, and no
 * member returns a value.
 */
namespace OMNI3000APPBARLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    /// <summary>
    /// FHidden keeps the interface out of type library browsers, and FDispatchable marks it as
    /// callable through IDispatch.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [Guid("E184F7E9-F91D-11D0-B5D2-00A0248C52EC")]
    [ComImport()]
    public interface _DOmni3000AppBar {
        
        /// <summary>
        /// The two string arguments reach the control in declaration order, location first and name
        /// second.
        /// </summary>
        [DispId(1)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void CreateAppBar([In()] [MarshalAs(UnmanagedType.BStr)] string sRegKeyLocation, [In()] [MarshalAs(UnmanagedType.BStr)] string sRegKeyName);

        [DispId(2)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void ButtonState([In()] int nButtonID, [In()] int nFlags);

        /// <summary>
        /// The setters at DispIds 3 to 5 take plain ints whose meanings are defined by the control;
        /// the events interface reports changes to the same three settings with matching int
        /// parameters.
        /// </summary>
        [DispId(3)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void SetReadMode([In()] int nReadMode);

        [DispId(4)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void SetReadBy([In()] int nReadBy);

        [DispId(5)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void SetWPM([In()] int nWPM);

        [DispId(6)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void DestroyAppBar();

        [DispId(7)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void SetReadModeCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(8)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void SetReadModeContinuousCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(9)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void SetReadModeSelfPacedCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(10)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void SetReadModeWordbyWordCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(11)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void SetReadByCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(12)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void SetReadByWordCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(13)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void SetReadByPhraseCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(14)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void SetReadByLineCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(15)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void SetReadBySentenceCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(16)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void SetReadByParagraphCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(17)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void SetReadByHeadingCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(18)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void SetWPMCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(19)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void ShowSyllablesButton([In()] int bVisible);

        /// <summary>
        /// LangID is a plain int handed to the control as is; which values it accepts is decided
        /// natively.
        /// </summary>
        [DispId(20)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void SetLanguage([In()] int LangID);

        [DispId(21)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void SetWPMRange([In()] int nMinWPM, [In()] int nMaxWPM);

        [DispId(22)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void SetReadTheWebProduct();
    }
}
