/*
 * Handler signature for TTSClass.Viseme: the voice plus four ints, in the order _DTTSEvents.Viseme
 * declares them.
 */
using System.Runtime.InteropServices;

namespace TTSLib
{
	[ComVisible(false)]
	public delegate void _DTTSEvents_VisemeEventHandler([MarshalAs(UnmanagedType.IDispatch)] object voice, int duration, int currentViseme, int feature, int nextViseme);
}
