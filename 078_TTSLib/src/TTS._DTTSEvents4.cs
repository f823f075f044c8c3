/*
 * Handler signature for TTSClass.WordPosition: the voice plus an int position.
 */
using System.Runtime.InteropServices;

namespace TTSLib
{
	[ComVisible(false)]
	public delegate void _DTTSEvents_WordPositionEventHandler([MarshalAs(UnmanagedType.IDispatch)] object voice, int position);
}
