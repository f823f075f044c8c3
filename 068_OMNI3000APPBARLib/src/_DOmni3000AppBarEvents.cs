/*
 * Declares the dispatch interface the control calls back on to notify its host, with thirteen
 * events at DispIds 1 to 13. Omni3000AppBarClass names this interface as its COM event source, so
 * a host that subscribes receives these calls. Ten events carry no data; the other three each
 * report one changed int setting.
 */
namespace OMNI3000APPBARLib {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    [TypeLibType(TypeLibTypeFlags.FDispatchable)]
    [Guid("E184F7EA-F91D-11D0-B5D2-00A0248C52EC")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [ComImport()]
    public interface _DOmni3000AppBarEvents {
        
        [DispId(1)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void ShutdownAppEvent();

        [DispId(2)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void ReadEvent();

        [DispId(3)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void PauseEvent();

        [DispId(4)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void BackEvent();

        [DispId(5)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void ForwardEvent();

        [DispId(6)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void DictionaryEvent();

        [DispId(7)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void SyllableEvent();

        [DispId(8)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void EndReadingEvent();

        /// <summary>
        /// This event, ReadByChanged and WPMChanged each carry one int, the same kind of value
        /// taken by SetReadMode, SetReadBy and SetWPM on _DOmni3000AppBar.
        /// </summary>
        [DispId(9)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void ReadModeChanged([In()] int nReadMode);

        [DispId(10)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void ReadByChanged([In()] int nReadBy);

        [DispId(11)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void WPMChanged([In()] int nWPM);

        [DispId(12)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void ReloadEvent();

        [DispId(13)]
[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
void MagnifyEvent();
    }
}
