/*
 * Declares the callback interface the control calls back through. The sink helper implements it,
 * and the control invokes its members by DispId 1 and 2.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TEXTREPLACERLib;

[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
[TypeLibType(TypeLibTypeFlags.FDispatchable)]
[Guid("27FB97A4-DAC4-11D1-B890-00104B2BA6E6")]
[ComImport]
public interface _DTextReplacerEvents
{
    [DispId(1)]
    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    void DecoupledTextReplace(int nStart, int nLength);

    [DispId(2)]
    [MethodImpl(MethodImplOptions.InternalCall | MethodImplOptions.PreserveSig)]
    void DecoupledTextReplaceAll();
}
