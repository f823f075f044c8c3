/*
 * Declares the dispatch-only contract for one speech voice: activating it, speaking and stopping,
 * pausing and resuming audio, turning text into spelled, phonetic, proofread or
 * punctuation-converted strings, and reading or setting identity, pitch, speed, volume, state and
 * file output. Every call goes through IDispatch::Invoke keyed by the member's DispId, so those
 * numbers must match the server; the member names and their declaration order do not matter.
 * voiceClass implements this interface with the same ids, member for member.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TTSLib
{
	[ComImport]
	[Guid("B3074C82-C5EF-11D0-9C97-444553540000")]
	[TypeLibType(TypeLibTypeFlags.FDispatchable)]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface IVoice
	{
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(16)]
		bool Activate();

		/// <summary>
		/// text travels as a BSTR; a null string is sent as a null BSTR.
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

		/// <summary>
		/// Spelling, PhoneticSpelling and Proofread each send a BSTR and get a new BSTR back, which
		/// the marshaler converts to a managed string and then frees.
		/// </summary>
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
		/// Both sinks go out as IUnknown pointers; a managed object reaches the server through a
		/// COM callable wrapper, and null sends a null pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(24)]
		void SetExtraNotifySinks([MarshalAs(UnmanagedType.IUnknown)] object notifySink, [MarshalAs(UnmanagedType.IUnknown)] object bufNotifySink);

		/// <summary>
		/// Both flag arguments are raw ints, so an enum value must be cast first, and no bits are
		/// filtered on this side.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(25)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string ConvertPunctuation([MarshalAs(UnmanagedType.BStr)] string text, int expandFlags, int eliminateFlags);

		/// <summary>
		/// Returns an untyped IDispatch object that the caller uses late-bound or casts; priority
		/// is not range-checked here.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(26)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object Referee(int priority);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(32)]
		void Mp3Cancel(int lValue);

		/// <summary>
		/// Voices is a by-reference IDispatch, so any object the server writes back replaces the
		/// caller's variable, alongside the int result.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(38)]
		int GetEmphasisChoices([MarshalAs(UnmanagedType.IDispatch)] ref object Voices);

		/// <summary>
		/// UnmanagedType.Struct on an object marshals it as a VARIANT, so arg may be an int, a
		/// string or any other wrappable value, and null is sent as VT_EMPTY.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(39)]
		void SetEmphasisMode(int choice, [MarshalAs(UnmanagedType.Struct)] object arg);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(40)]
		int GetEmphasisMode([MarshalAs(UnmanagedType.Struct)] ref object arg);

		/// <summary>
		/// Properties take the DispIds left free by the methods: 1 to 15 before Activate (16), 27 to
		/// 31 between Referee (26) and Mp3Cancel (32).
		/// </summary>
		[DispId(1)]
		string SpeakerName { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] get; }

		[DispId(2)]
		string Manufacturer { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] [return: MarshalAs(UnmanagedType.BStr)] get; }

		[DispId(3)]
		string ProductName { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(3)] [return: MarshalAs(UnmanagedType.BStr)] get; }

		[DispId(4)]
		int Language { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] get; }

		/// <summary>
		/// The setter passes the int unchanged. MinPitch and MaxPitch are separate read-only
		/// properties, and nothing here clamps a value to them. Speed with MinSpeed and MaxSpeed
		/// works the same way.
		/// </summary>
		[DispId(5)]
		int Pitch { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(5)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(5)] set; }

		[DispId(6)]
		int MinPitch { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(6)] get; }

		[DispId(7)]
		int MaxPitch { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] get; }

		[DispId(8)]
		int Speed { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(8)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(8)] set; }

		[DispId(9)]
		int MinSpeed { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(9)] get; }

		[DispId(10)]
		int MaxSpeed { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(10)] get; }

		[DispId(11)]
		int Volume { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(11)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(11)] set; }

		/// <summary>
		/// Each read of IsSpeaking or IsActive asks the server again and nothing is cached, so a
		/// value checked earlier can go stale.
		/// </summary>
		[DispId(12)]
		bool IsSpeaking { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(12)] get; }

		[DispId(13)]
		bool IsActive { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(13)] get; }

		[DispId(14)]
		bool Ignore { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(14)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(14)] set; }

		[DispId(15)]
		int EventTime { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(15)] get; }

		[DispId(27)]
		int DestinationDevice { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(27)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(27)] set; }

		/// <summary>
		/// The setter needs its own [param: MarshalAs], since the return attribute on the getter
		/// does not cover the value parameter.
		/// </summary>
		[DispId(28)]
		string DestinationFile { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(28)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(28)] [param: MarshalAs(UnmanagedType.BStr)] set; }

		[DispId(29)]
		FILEFORMATTYPE FileFormat { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(29)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(29)] set; }

		[DispId(30)]
		bool SupportsAudioDestinationFile { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(30)] get; }

		/// <summary>
		/// Pause is a method yet holds DispId 31, next to the property ids 27 to 30; declaring it
		/// last changes nothing, because only the id is used.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(31)]
		void Pause();
	}
}
