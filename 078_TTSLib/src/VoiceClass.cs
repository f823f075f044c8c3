using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TTSLib
{
	/// <summary>
	/// Creatable voice coclass; every member repeats IVoice's DispId and marshaling and must stay
	/// in step with it.
	/// </summary>
	[Guid("B3074C83-C5EF-11D0-9C97-444553540000")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class voiceClass : IVoice, voice
	{
		/// <summary>
		/// The bool result has no explicit MarshalAs, so default bool marshaling applies.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(16)]
		public virtual extern bool Activate();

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

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(24)]
		public virtual extern void SetExtraNotifySinks([MarshalAs(UnmanagedType.IUnknown)] object notifySink, [MarshalAs(UnmanagedType.IUnknown)] object bufNotifySink);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(25)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string ConvertPunctuation([MarshalAs(UnmanagedType.BStr)] string text, int expandFlags, int eliminateFlags);

		/// <summary>
		/// The returned object is expected to be a refereed voice, but nothing here enforces that
		/// type.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(26)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Referee(int priority);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(32)]
		public virtual extern void Mp3Cancel(int lValue);

		/// <summary>
		/// The ref IDispatch may be replaced by the engine on return.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(38)]
		public virtual extern int GetEmphasisChoices([MarshalAs(UnmanagedType.IDispatch)] ref object Voices);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(39)]
		public virtual extern void SetEmphasisMode(int choice, [MarshalAs(UnmanagedType.Struct)] object arg);

		/// <summary>
		/// The ref VARIANT is both input and output; the int return is separate from it.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(40)]
		public virtual extern int GetEmphasisMode([MarshalAs(UnmanagedType.Struct)] ref object arg);
	}
}
