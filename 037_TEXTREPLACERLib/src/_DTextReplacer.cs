/*
 * Describes the control's dispatch-only interface. Calls are late-bound through IDispatch and
 * matched by DispId, not by order or name, so each DispId here must equal the one on the same
 * method of TextReplacerClass. The FHidden flag marks it as not meant to be shown to users of type
 * browsers. Its DispIds run from 2 to 11.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TEXTREPLACERLib;

[TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden)]
[Guid("27fb97A3-dac4-11d1-b890-00104b2ba6e6")]
[ComImport]
[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
public interface _DTextReplacer
{
    [DispId(3)]
    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    void BackgroundReplaceTextAll(int hDestDC);

    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    [DispId(4)]
    void ForegroundReplaceTextAll(int nViewTop, int nViewLeft, double nXZoom, double nYZoom, int hDestDC);

    /// <summary>
    /// Text is marshalled as a BSTR, and the other five arguments are 32-bit integers.
    /// </summary>
    [DispId(5)]
    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    void AddWord(int nLineNum, int nTop, int nLeft, int nBottom, int nRight, [MarshalAs(UnmanagedType.BStr)] string sText);

    [DispId(6)]
    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    void NormalizeWordDatabase();

    [DispId(7)]
    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    void RemoveColorFromWords(int nType);

    [DispId(11)]
    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    void DecoupledTextReplaceAll();

    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    [DispId(8)]
    void ColorWords(int nStart, int nLength, int crColor, int nType);

    [DispId(9)]
    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    void ForegroundReplaceText(int nStart, int nLength, int nViewTop, int nViewLeft, double nXZoom, double nYZoom, int hDestDC);

    /// <summary>
    /// Has the same name and parameters as the DispId 1 member of _DTextReplacerEvents, but this
    /// one is called on the control, under DispId 10.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    [DispId(10)]
    void DecoupledTextReplace(int nStart, int nLength);

    [DispId(2)]
    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    void ClearWordDatabase();
}
