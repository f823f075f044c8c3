/*
 * Exposes a COM control to .NET as a creatable class whose methods have no managed body: the
 * extern, InternalCall declarations make the runtime forward each call to the COM object
 * registered under the class GUID. The class implements the dispatch interface _DOmni3000AppBar,
 * so each call reaches the control by its DispId through IDispatch. It also names
 * _DOmni3000AppBarEvents as its event source, so the control's outgoing calls can surface to .NET
 * subscribers. The type library flags mark it as a licensed control, so creating an instance can
 * depend on the control's licensing being satisfied on the machine.
 */
namespace OMNI3000APPBARLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
    [Guid("E184F7EB-F91D-11D0-B5D2-00A0248C52EC")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComSourceInterfaces("OMNI3000APPBARLib._DOmni3000AppBarEvents\0\0")]
    [ComImport()]
    public partial class Omni3000AppBarClass : _DOmni3000AppBar, Omni3000AppBar, _DOmni3000AppBarEvents_Event {
        
        /// <summary>
        /// Takes two strings marshaled as BSTRs, location first and name second. A null .NET string
        /// arrives as a null BSTR, and what the control does with either value is decided on the
        /// native side.
        /// </summary>
        [DispId(1)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void CreateAppBar([In()] [MarshalAs(UnmanagedType.BStr)] string sRegKeyLocation, [In()] [MarshalAs(UnmanagedType.BStr)] string sRegKeyName);

        /// <summary>
        /// Passes a button ID and a flags value straight to the control; managed code checks
        /// neither value.
        /// </summary>
        [DispId(2)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void ButtonState([In()] int nButtonID, [In()] int nFlags);

        [DispId(3)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void SetReadMode([In()] int nReadMode);

        [DispId(4)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void SetReadBy([In()] int nReadBy);

        /// <summary>
        /// DispId 5 must stay equal to the one on _DOmni3000AppBar.SetWPM, because dispatch calls
        /// are matched by DispId rather than by method name or declaration order.
        /// </summary>
        [DispId(5)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void SetWPM([In()] int nWPM);

        [DispId(6)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void DestroyAppBar();

        /// <summary>
        /// Like the other caption setters from DispId 7 to 18, this only hands one BSTR to the
        /// control and returns nothing, so the caller gets no value back showing the caption
        /// changed.
        /// </summary>
        [DispId(7)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void SetReadModeCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(8)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void SetReadModeContinuousCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(9)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void SetReadModeSelfPacedCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(10)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void SetReadModeWordbyWordCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(11)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void SetReadByCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(12)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void SetReadByWordCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(13)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void SetReadByPhraseCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(14)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void SetReadByLineCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(15)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void SetReadBySentenceCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(16)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void SetReadByParagraphCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(17)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void SetReadByHeadingCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        [DispId(18)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void SetWPMCaption([In()] [MarshalAs(UnmanagedType.BStr)] string sNewCaption);

        /// <summary>
        /// The visibility flag is an int, not a bool, so callers pass the numeric value the control
        /// expects rather than relying on bool marshaling.
        /// </summary>
        [DispId(19)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void ShowSyllablesButton([In()] int bVisible);

        [DispId(20)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void SetLanguage([In()] int LangID);

        /// <summary>
        /// Minimum goes first and maximum second, and both are passed to the control unchanged.
        /// </summary>
        [DispId(21)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void SetWPMRange([In()] int nMinWPM, [In()] int nMaxWPM);

        [DispId(22)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
public virtual extern void SetReadTheWebProduct();
    }
}
