/*
 * Outgoing dispatch interface through which the COM object reports speech start and stop,
 * bookmarks, word positions, MP3 conversion progress and visemes. TTSClass names it as its event
 * source and exposes one event per method, each event using a delegate with identical parameters.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TTSLib
{
	[ComImport]
	[Guid("9B194F02-C55A-11D0-9C97-444553540000")]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FDispatchable)]
	public interface _DTTSEvents
	{
		/// <summary>
		/// DispIds 1 to 6 are how the server identifies each callback when it invokes it, so they
		/// must stay matched to the server.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(1)]
		void SpeechStarted([MarshalAs(UnmanagedType.IDispatch)] object voice);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(2)]
		void SpeechStopped([MarshalAs(UnmanagedType.IDispatch)] object voice);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(3)]
		void BookMark([MarshalAs(UnmanagedType.IDispatch)] object voice, int markNum);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(4)]
		void WordPosition([MarshalAs(UnmanagedType.IDispatch)] object voice, int position);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(5)]
		void Mp3Conversion([MarshalAs(UnmanagedType.IDispatch)] object voice, [MarshalAs(UnmanagedType.BStr)] string src, [MarshalAs(UnmanagedType.BStr)] string dest, double dblProgress, int lStatus);

		/// <summary>
		/// The four int arguments arrive in the order declared here.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(6)]
		void Viseme([MarshalAs(UnmanagedType.IDispatch)] object voice, int duration, int currentViseme, int feature, int nextViseme);
	}
}
