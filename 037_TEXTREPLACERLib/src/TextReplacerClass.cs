/*
 * Declares the managed class for a creatable, licensed COM control, and the COM object supplies
 * every method body. Each extern method is dispatched by its DispId. Callers add words with
 * AddWord, giving a line number, a top/left/bottom/right box and the text, and can call
 * ClearWordDatabase or NormalizeWordDatabase. ColorWords and RemoveColorFromWords take a colour
 * and a type. The Replace methods take a start and length, view offsets, X and Y zoom factors and
 * a destination DC handle. Events come from the _DTextReplacerEvents source interface named in
 * ComSourceInterfaces.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TEXTREPLACERLib;

[Guid("27FB97A5-DAC4-11D1-B890-00104B2BA6E6")]
[ComSourceInterfaces("TEXTREPLACERLib._DTextReplacerEvents\0\0")]
[TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
[ClassInterface(ClassInterfaceType.None)]
[ComImport]
public partial class TextReplacerClass : _DTextReplacer, TextReplacer, _DTextReplacerEvents_Event
{
    [DispId(6)]
    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    public virtual extern void NormalizeWordDatabase();

    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    [DispId(3)]
    public virtual extern void BackgroundReplaceTextAll(int hDestDC);

    /// <summary>
    /// The device context handle is passed as a 32-bit int, like hDestDC on the other Replace
    /// methods.
    /// </summary>
    [DispId(4)]
    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    public virtual extern void ForegroundReplaceTextAll(int nViewTop, int nViewLeft, double nXZoom, double nYZoom, int hDestDC);

    [DispId(7)]
    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    public virtual extern void RemoveColorFromWords(int nType);

    /// <summary>
    /// Implemented explicitly, so DecoupledTextReplaceAll and DecoupledTextReplace can only be
    /// called through a _DTextReplacer reference, not on the class itself.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    [DispId(11)]
    extern void _DTextReplacer.DecoupledTextReplaceAll();

    [DispId(2)]
    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    public virtual extern void ClearWordDatabase();

    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    [DispId(10)]
    extern void _DTextReplacer.DecoupledTextReplace(int nStart, int nLength);

    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    [DispId(5)]
    public virtual extern void AddWord(int nLineNum, int nTop, int nLeft, int nBottom, int nRight, [MarshalAs(UnmanagedType.BStr)] string sText);

    [DispId(9)]
    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    public virtual extern void ForegroundReplaceText(int nStart, int nLength, int nViewTop, int nViewLeft, double nXZoom, double nYZoom, int hDestDC);

    [DispId(8)]
    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    public virtual extern void ColorWords(int nStart, int nLength, int crColor, int nType);
}
