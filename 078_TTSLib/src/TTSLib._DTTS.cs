/*
 * Hidden dispatch interface behind TTSClass, listing its four methods and three read-only
 * properties with matching DispIds. TTSClass implements it, so code can hold the control through
 * this type.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TTSLib
{
	[ComImport]
	[Guid("9B194F01-C55A-11D0-9C97-444553540000")]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	public interface _DTTS
	{
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(2)]
		void RegisterSSILDriver([MarshalAs(UnmanagedType.BStr)] string dllPath);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(3)]
		void UnregisterSSILDriver([MarshalAs(UnmanagedType.BStr)] string dllPath);

		/// <summary>
		/// index is a plain int with no check on this side; the description comes back as a BSTR
		/// converted to a managed string.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(8)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetAudioOutDescription(int index);

		/// <summary>
		/// -552 is the standard DISPID_ABOUTBOX, the id containers use to show a control's about
		/// dialog.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(-552)]
		void AboutBox();

		/// <summary>
		/// The voice collections and the audio file player take DispIds 1, 4 and 5, the gaps among
		/// the methods.
		/// </summary>
		[DispId(1)]
		VOICECOLLECTION Voices { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] get; }

		[DispId(4)]
		VOICECOLLECTION AllVoices { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] get; }

		[DispId(5)]
		voice AudioFileVoice { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(5)] get; }
	}
}
