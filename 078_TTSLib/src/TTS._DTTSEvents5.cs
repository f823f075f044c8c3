/*
 * Handler signature for TTSClass.Mp3Conversion: the voice, source and destination BSTRs, a double
 * progress and an int status.
 */
using System.Runtime.InteropServices;

namespace TTSLib
{
	[ComVisible(false)]
	public delegate void _DTTSEvents_Mp3ConversionEventHandler([MarshalAs(UnmanagedType.IDispatch)] object voice, [MarshalAs(UnmanagedType.BStr)] string src, [MarshalAs(UnmanagedType.BStr)] string dest, double dblProgress, int lStatus);
}
