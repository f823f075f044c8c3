using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace TTSLib
{
	/// <summary>
	/// Coclass interfaces as tlbimp gives them: each carries the IID of its coclass's default
	/// interface and names the coclass, so `new voice()` style creation maps to the class.
	/// </summary>
	[ComImport]
	[Guid("9B194F01-C55A-11D0-9C97-444553540000")]
	[CoClass(typeof(TTSClass))]
	public interface TTS : _DTTS, _DTTSEvents_Event
	{
	}

	[ComImport]
	[Guid("B3074C82-C5EF-11D0-9C97-444553540000")]
	[CoClass(typeof(voiceClass))]
	public interface voice : IVoice
	{
	}

	[ComImport]
	[Guid("B3074C80-C5EF-11D0-9C97-444553540000")]
	[CoClass(typeof(VOICECOLLECTIONClass))]
	public interface VOICECOLLECTION : IVoiceCollection
	{
	}

	[ComImport]
	[Guid("D7415CE0-9A72-11D2-A7E1-00104B2BA6DC")]
	[CoClass(typeof(RefereedVoiceClass))]
	public interface RefereedVoice : IRefereedVoice
	{
	}

	[ComImport]
	[Guid("55E9CF34-A4FC-4245-B09E-EA11D9635330")]
	[CoClass(typeof(SpeedsClass))]
	public interface Speeds : ISpeeds
	{
	}

	[ComImport]
	[Guid("89E11C6C-4DFA-42F1-95CA-47AFA070C958")]
	[CoClass(typeof(CONVERSIONCOLLECTIONClass))]
	public interface CONVERSIONCOLLECTION : IConversionCollection
	{
	}

	[ComImport]
	[Guid("A00FD957-913C-43D4-9B15-FDAFB3CA45C6")]
	[CoClass(typeof(HARDWAREDEVICECOLLECTIONClass))]
	public interface HARDWAREDEVICECOLLECTION : IHardwareDeviceCollection
	{
	}

	/// <summary>
	/// .NET events over the _DTTSEvents connection point, served by _DTTSEvents_EventProvider.
	/// </summary>
	[ComEventInterface(typeof(_DTTSEvents), typeof(_DTTSEvents_EventProvider))]
	[ComVisible(false)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public interface _DTTSEvents_Event
	{
		event _DTTSEvents_SpeechStartedEventHandler SpeechStarted;
		event _DTTSEvents_SpeechStoppedEventHandler SpeechStopped;
		event _DTTSEvents_BookMarkEventHandler BookMark;
		event _DTTSEvents_WordPositionEventHandler WordPosition;
		event _DTTSEvents_Mp3ConversionEventHandler Mp3Conversion;
		event _DTTSEvents_VisemeEventHandler Viseme;
	}

	/// <summary>
	/// Dispatch interface of the InsertMarks control, which puts bookmark marks into a text
	/// (Ctltext in, MarkedText out). Its IID and the class's follow the events IID below, the way
	/// the TTS control's three GUIDs run 01, 02, 03.
	/// </summary>
	[ComImport]
	[Guid("7AB74FA9-8423-11D0-850A-444553540000")]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	public interface _DInsertMarks
	{
		[DispId(1)]
		string Ctltext { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] [param: MarshalAs(UnmanagedType.BStr)] set; }

		[DispId(2)]
		string MarkedText { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] [return: MarshalAs(UnmanagedType.BStr)] get; }

		[DispId(3)]
		int RepeatLimit { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(3)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(3)] set; }

		[DispId(4)]
		int FirstMark { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] set; }
	}

	/// <summary>
	/// Outgoing interface of the InsertMarks control; no caller handles any of its events.
	/// </summary>
	[ComImport]
	[Guid("7AB74FAA-8423-11D0-850A-444553540000")]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	public interface _DInsertMarksEvents
	{
	}

	[ComEventInterface(typeof(_DInsertMarksEvents), typeof(_DInsertMarksEvents_EventProvider))]
	[ComVisible(false)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public interface _DInsertMarksEvents_Event
	{
	}

	[ComImport]
	[Guid("7AB74FA9-8423-11D0-850A-444553540000")]
	[CoClass(typeof(InsertMarksClass))]
	public interface InsertMarks : _DInsertMarks, _DInsertMarksEvents_Event
	{
	}

	[Guid("7AB74FAB-8423-11D0-850A-444553540000")]
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComSourceInterfaces("TTSLib._DInsertMarksEvents\0\0")]
	public class InsertMarksClass : _DInsertMarks, InsertMarks, _DInsertMarksEvents_Event
	{
		[DispId(1)]
		public virtual extern string Ctltext { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] [param: MarshalAs(UnmanagedType.BStr)] set; }

		[DispId(2)]
		public virtual extern string MarkedText { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] [return: MarshalAs(UnmanagedType.BStr)] get; }

		[DispId(3)]
		public virtual extern int RepeatLimit { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(3)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(3)] set; }

		[DispId(4)]
		public virtual extern int FirstMark { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] set; }
	}

	/// <summary>
	/// Finalize of the two event providers (tlbimp's Finalize override, which C# spells as a
	/// destructor): unadvise every sink still connected and release the connection point.
	/// </summary>
	internal sealed partial class _DTTSEvents_EventProvider
	{
		~_DTTSEvents_EventProvider()
		{
			Unadvise();
		}

		private void Unadvise()
		{
			lock (this)
			{
				if (this.m_ConnectionPoint == null) return;
				foreach (_DTTSEvents_SinkHelper eventSink in this.m_aEventSinkHelpers)
					this.m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
				Marshal.ReleaseComObject(this.m_ConnectionPoint);
				this.m_ConnectionPoint = null;
				this.m_aEventSinkHelpers = null;
			}
		}
	}

	internal sealed partial class _DInsertMarksEvents_EventProvider
	{
		~_DInsertMarksEvents_EventProvider()
		{
			Unadvise();
		}

		private void Unadvise()
		{
			lock (this)
			{
				if (this.m_ConnectionPoint == null) return;
				foreach (_DInsertMarksEvents_SinkHelper eventSink in this.m_aEventSinkHelpers)
					this.m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
				Marshal.ReleaseComObject(this.m_ConnectionPoint);
				this.m_ConnectionPoint = null;
				this.m_aEventSinkHelpers = null;
			}
		}
	}
}
