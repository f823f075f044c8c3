/*
 * Declares the dispatch-only COM event interface with two notifications, AppActivated as DispId 1
 * and AppDeactivated as DispId 2, which event sinks implement to receive calls.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace APPWMSPYLib;

[TypeLibType(TypeLibTypeFlags.FDispatchable)]
[ComImport]
[Guid("6984C225-6B32-11D1-B5D2-00A0248C52EC")]
[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
public interface _DAppWMSpyEvents
{
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    [DispId(1)]
    void AppActivated();

    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    [DispId(2)]
    void AppDeactivated();
}
