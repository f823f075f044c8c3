/*
 * Handler signature for TTSClass.SpeechStopped, shaped like _DTTSEvents.SpeechStopped.
 */
using System.Runtime.InteropServices;

namespace TTSLib
{
	[ComVisible(false)]
	public delegate void _DTTSEvents_SpeechStoppedEventHandler([MarshalAs(UnmanagedType.IDispatch)] object voice);
}
