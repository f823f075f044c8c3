/*
 * Creatable COM class for one speech voice. new voiceClass() asks COM for an instance by the class
 * Guid, and every extern member forwards through IDispatch::Invoke with the DispId shown. It
 * implements IVoice with identical ids member for member, so any change to an id here must also be
 * made there; otherwise the two views of one object would call different server members. voice,
 * the other interface it implements, is also the type TTSClass.AudioFileVoice returns.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TTSLib
{
	/// <summary>
	/// With ClassInterfaceType.None, no class interface is generated, so callers reach the object
	/// through IVoice, through voice, or through these extern members.
	/// </summary>
	[Guid("B3074C83-C5EF-11D0-9C97-444553540000")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class voiceClass : IVoice, voice
	{
		/// <summary>
		/// Returns the server's bool result; the call is made afresh each time, and nothing is
		/// remembered on this side.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(16)]
		public virtual extern bool Activate();

		/// <summary>
		/// The text goes out as a BSTR; a null string is sent as a null BSTR.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(17)]
		public virtual extern void Speak([MarshalAs(UnmanagedType.BStr)] string text);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(18)]
		public virtual extern void ShutUp();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(19)]
		public virtual extern void AudioPause();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(20)]
		public virtual extern void AudioResume();

		/// <summary>
		/// Each returned BSTR is turned into a managed string by the marshaler, which then frees
		/// the native copy.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(21)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string Spelling([MarshalAs(UnmanagedType.BStr)] string text);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(22)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string PhoneticSpelling([MarshalAs(UnmanagedType.BStr)] string text);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(23)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string Proofread([MarshalAs(UnmanagedType.BStr)] string text);

		/// <summary>
		/// A managed sink object is handed to the server through a COM callable wrapper; null sends
		/// a null IUnknown.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(24)]
		public virtual extern void SetExtraNotifySinks([MarshalAs(UnmanagedType.IUnknown)] object notifySink, [MarshalAs(UnmanagedType.IUnknown)] object bufNotifySink);

		/// <summary>
		/// expandFlags and eliminateFlags reach the server as raw ints, so an enum value must be
		/// cast first, and no bits are filtered here.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(25)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string ConvertPunctuation([MarshalAs(UnmanagedType.BStr)] string text, int expandFlags, int eliminateFlags);

		/// <summary>
		/// priority is a raw int, and the result is an untyped IDispatch object that the caller
		/// uses late-bound or casts.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(26)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Referee(int priority);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(32)]
		public virtual extern void Mp3Cancel(int lValue);

		/// <summary>
		/// This is a by-reference IDispatch, so the object the server writes back replaces the
		/// caller's variable when the call returns.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(38)]
		public virtual extern int GetEmphasisChoices([MarshalAs(UnmanagedType.IDispatch)] ref object Voices);

		/// <summary>
		/// arg is marshaled as a VARIANT, so any value the marshaler can wrap is accepted, and null
		/// is sent as VT_EMPTY.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(39)]
		public virtual extern void SetEmphasisMode(int choice, [MarshalAs(UnmanagedType.Struct)] object arg);

		/// <summary>
		/// The VARIANT comes back by reference, so arg may hold a value of a different type after
		/// the call than before it.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(40)]
		public virtual extern int GetEmphasisMode([MarshalAs(UnmanagedType.Struct)] ref object arg);

		/// <summary>
		/// SpeakerName, Manufacturer and ProductName are read-only BSTR properties, fetched from
		/// the server on each read.
		/// </summary>
		[DispId(1)]
		public virtual extern string SpeakerName { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] get; }

		[DispId(2)]
		public virtual extern string Manufacturer { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] [return: MarshalAs(UnmanagedType.BStr)] get; }

		[DispId(3)]
		public virtual extern string ProductName { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(3)] [return: MarshalAs(UnmanagedType.BStr)] get; }

		/// <summary>
		/// Language is read-only and comes back as a raw int.
		/// </summary>
		[DispId(4)]
		public virtual extern int Language { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] get; }

		/// <summary>
		/// Setting Pitch sends the int unchanged. MinPitch and MaxPitch are not consulted here, so
		/// staying within them is the caller's task.
		/// </summary>
		[DispId(5)]
		public virtual extern int Pitch { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(5)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(5)] set; }

		[DispId(6)]
		public virtual extern int MinPitch { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(6)] get; }

		[DispId(7)]
		public virtual extern int MaxPitch { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] get; }

		/// <summary>
		/// Speed follows the same pattern with MinSpeed and MaxSpeed; a value above MaxSpeed, for
		/// example, still goes to the server as given.
		/// </summary>
		[DispId(8)]
		public virtual extern int Speed { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(8)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(8)] set; }

		[DispId(9)]
		public virtual extern int MinSpeed { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(9)] get; }

		[DispId(10)]
		public virtual extern int MaxSpeed { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(10)] get; }

		/// <summary>
		/// Volume is read-write and has no matching minimum or maximum property in this class.
		/// </summary>
		[DispId(11)]
		public virtual extern int Volume { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(11)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(11)] set; }

		/// <summary>
		/// IsSpeaking and IsActive are read-only, and each read asks the server again, so a value
		/// checked once can be stale a moment later.
		/// </summary>
		[DispId(12)]
		public virtual extern bool IsSpeaking { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(12)] get; }

		[DispId(13)]
		public virtual extern bool IsActive { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(13)] get; }

		/// <summary>
		/// Ignore is the only read-write bool property; the other three bools are read-only.
		/// </summary>
		[DispId(14)]
		public virtual extern bool Ignore { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(14)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(14)] set; }

		[DispId(15)]
		public virtual extern int EventTime { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(15)] get; }

		/// <summary>
		/// DestinationDevice, DestinationFile and FileFormat are read-write and sit at DispIds 27
		/// to 29, after the methods that end at 26.
		/// </summary>
		[DispId(27)]
		public virtual extern int DestinationDevice { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(27)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(27)] set; }

		/// <summary>
		/// The setter carries its own [param: MarshalAs], because the return attribute binds only
		/// to the getter.
		/// </summary>
		[DispId(28)]
		public virtual extern string DestinationFile { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(28)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(28)] [param: MarshalAs(UnmanagedType.BStr)] set; }

		[DispId(29)]
		public virtual extern FILEFORMATTYPE FileFormat { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(29)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(29)] set; }

		[DispId(30)]
		public virtual extern bool SupportsAudioDestinationFile { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(30)] get; }

		/// <summary>
		/// Pause is a separate member from AudioPause, which uses DispId 19; which one a caller
		/// reaches is decided only by these ids.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(31)]
		public virtual extern void Pause();
	}
}
