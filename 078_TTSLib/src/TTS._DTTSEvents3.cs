/*
 * Handler signature for TTSClass.BookMark: the voice plus an int mark number.
 */
using System.Runtime.InteropServices;

namespace TTSLib
{
	[ComVisible(false)]
	public delegate void _DTTSEvents_BookMarkEventHandler([MarshalAs(UnmanagedType.IDispatch)] object voice, int markNum);
}
