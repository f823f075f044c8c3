/*
 * Handler signature for TTSClass.SpeechStarted, matching _DTTSEvents.SpeechStarted's single
 * IDispatch argument.
 */
using System.Runtime.InteropServices;

namespace TTSLib
{
	[ComVisible(false)]
	public delegate void _DTTSEvents_SpeechStartedEventHandler([MarshalAs(UnmanagedType.IDispatch)] object voice);
}
