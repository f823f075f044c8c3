/*
 * Creatable COM control serving as the library's entry point. It registers or unregisters SSIL
 * drivers by DLL path, describes audio outputs by index, shows the about box, hands out two voice
 * collections and an audio file voice, and raises six events taken from the _DTTSEvents source
 * interface. Every member's DispId equals the one _DTTS gives it, so the class and that interface
 * reach the same server members.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TTSLib
{
	[Guid("9B194F03-C55A-11D0-9C97-444553540000")]
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComSourceInterfaces("TTSLib._DTTSEvents\0\0")]
	public class TTSClass : _DTTS, TTS, _DTTSEvents_Event
	{
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(2)]
		public virtual extern void RegisterSSILDriver([MarshalAs(UnmanagedType.BStr)] string dllPath);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(3)]
		public virtual extern void UnregisterSSILDriver([MarshalAs(UnmanagedType.BStr)] string dllPath);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(8)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetAudioOutDescription(int index);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(-552)]
		public virtual extern void AboutBox();

		[DispId(1)]
		public virtual extern VOICECOLLECTION Voices { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] get; }

		[DispId(4)]
		public virtual extern VOICECOLLECTION AllVoices { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] get; }

		[DispId(5)]
		public virtual extern voice AudioFileVoice { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(5)] get; }

		/// <summary>
		/// Each event's delegate takes exactly the parameters of the _DTTSEvents method of the same
		/// name.
		/// </summary>
		public virtual extern event _DTTSEvents_SpeechStartedEventHandler SpeechStarted;
		public virtual extern event _DTTSEvents_SpeechStoppedEventHandler SpeechStopped;
		public virtual extern event _DTTSEvents_BookMarkEventHandler BookMark;
		public virtual extern event _DTTSEvents_WordPositionEventHandler WordPosition;
		public virtual extern event _DTTSEvents_Mp3ConversionEventHandler Mp3Conversion;
		public virtual extern event _DTTSEvents_VisemeEventHandler Viseme;
	}
}
