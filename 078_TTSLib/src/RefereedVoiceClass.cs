/*
 * Creatable COM class for a refereed voice. new RefereedVoiceClass() asks COM for an instance by
 * the class Guid, and each extern member forwards to it by DispId. These ids start again at 1, so
 * they must not be copied from voiceClass, where Speak is 17 rather than 2.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TTSLib
{
	[Guid("D7415CE2-9A72-11D2-A7E1-00104B2BA6DC")]
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class RefereedVoiceClass : IRefereedVoice, RefereedVoice
	{
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(1)]
		public virtual extern void SetExtraNotifySinks([MarshalAs(UnmanagedType.IUnknown)] object notifySink, [MarshalAs(UnmanagedType.IUnknown)] object bufNotifySink);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(2)]
		public virtual extern void Speak([MarshalAs(UnmanagedType.BStr)] string text);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(3)]
		public virtual extern void ShutUpAll();

		/// <summary>
		/// Unlike on IVoice, IsSpeaking here is a method, so callers write IsSpeaking(), and each
		/// call queries the server anew.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(4)]
		public virtual extern bool IsSpeaking();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(5)]
		public virtual extern void ShutUp();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(6)]
		public virtual extern void Queue([MarshalAs(UnmanagedType.BStr)] string text);

		/// <summary>
		/// Returns an untyped IDispatch object, fetched again on each read.
		/// </summary>
		[DispId(7)]
		public virtual extern object voice { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }
	}
}
