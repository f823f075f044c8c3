using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TTSLib
{
	/// <summary>
	/// Dispatch-only interface, so every call is late-bound through IDispatch by DispId; the GUID
	/// and DispIds must match the registered type library or calls fail at run time.
	/// </summary>
	[ComImport]
	[Guid("B3074C82-C5EF-11D0-9C97-444553540000")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable)]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface IVoice
	{
		/// <summary>
		/// PreserveSig here means the runtime does not turn a failing HRESULT into an exception, so
		/// failures may pass unnoticed.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(16)]
		bool Activate();

		/// <summary>
		/// The string is marshaled as a BSTR, so a null string reaches the engine as a null BSTR.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(17)]
		void Speak([MarshalAs(UnmanagedType.BStr)] string text);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(18)]
		void ShutUp();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(19)]
		void AudioPause();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(20)]
		void AudioResume();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(21)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string Spelling([MarshalAs(UnmanagedType.BStr)] string text);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(22)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string PhoneticSpelling([MarshalAs(UnmanagedType.BStr)] string text);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(23)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string Proofread([MarshalAs(UnmanagedType.BStr)] string text);

		/// <summary>
		/// Both sinks are passed as raw IUnknown pointers.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(24)]
		void SetExtraNotifySinks([MarshalAs(UnmanagedType.IUnknown)] object notifySink, [MarshalAs(UnmanagedType.IUnknown)] object bufNotifySink);

		/// <summary>
		/// The two flag arguments take PunctuationTypes values combined with bitwise OR.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(25)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string ConvertPunctuation([MarshalAs(UnmanagedType.BStr)] string text, int expandFlags, int eliminateFlags);

		/// <summary>
		/// The priority is an int; TTSPlayerPriorities values fit it. The result comes back as an
		/// untyped IDispatch object and must be cast by the caller.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(26)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object Referee(int priority);

		/// <summary>
		/// DispIds jump from 26 to 32 and later to 38, so numbers cannot be derived from
		/// declaration order.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(32)]
		void Mp3Cancel(int lValue);

		/// <summary>
		/// The ref object is passed in and out as IDispatch, so the callee may replace the caller's
		/// object.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(38)]
		int GetEmphasisChoices([MarshalAs(UnmanagedType.IDispatch)] ref object Voices);

		/// <summary>
		/// Struct marshaling sends the argument as a VARIANT, so any boxed value type or string can
		/// be passed.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(39)]
		void SetEmphasisMode(int choice, [MarshalAs(UnmanagedType.Struct)] object arg);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(40)]
		int GetEmphasisMode([MarshalAs(UnmanagedType.Struct)] ref object arg);
	}
}
