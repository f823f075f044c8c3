// Stands in for DirectShowLib's GUID tables, enumerations, media type structures and helper classes
// (FilterCategory, PinCategory, MediaType, MediaSubType, FormatType, AMMediaType, VideoInfoHeader, DsDevice,
// DsFindPin, DsUtils, DsError) as far as CamPrevCap uses them. The GUIDs are DirectShow's own.
using System;
using System.Runtime.InteropServices;

namespace DirectShowLib
{
	public static class FilterCategory
	{
		public static readonly Guid VideoInputDevice = new Guid("860BB310-5D01-11d0-BD3B-00A0C911CE86");
	}

	public static class PinCategory
	{
		public static readonly Guid Capture = new Guid("fb6c4281-0353-11d1-905f-0000c0cc16ba");
		public static readonly Guid Preview = new Guid("fb6c4282-0353-11d1-905f-0000c0cc16ba");
		public static readonly Guid Still = new Guid("fb6c428a-0353-11d1-905f-0000c0cc16ba");
	}

	public static class MediaType
	{
		public static readonly Guid Video = new Guid("73646976-0000-0010-8000-00AA00389B71");
	}

	public static class MediaSubType
	{
		public static readonly Guid RGB24 = new Guid("e436eb7d-524f-11ce-9f53-0020af0ba770");
		public static readonly Guid YUY2 = new Guid("32595559-0000-0010-8000-00AA00389B71");
		public static readonly Guid MJPG = new Guid("47504A4D-0000-0010-8000-00AA00389B71");
	}

	public static class FormatType
	{
		public static readonly Guid VideoInfo = new Guid("05589f80-c356-11ce-bf01-00aa0055595a");
	}

	public enum PinDirection { Input, Output }

	[Flags]
	public enum VideoControlFlags { None = 0, FlipHorizontal = 1, FlipVertical = 2, ExternalTriggerEnable = 4, Trigger = 8 }

	[Flags]
	public enum WindowStyle { Child = 0x40000000, ClipSiblings = 0x04000000, ClipChildren = 0x02000000, Visible = 0x10000000 }

	public enum OABool { False = 0, True = -1 }

	[StructLayout(LayoutKind.Sequential)]
	public class AMMediaType
	{
		public Guid majorType;
		public Guid subType;
		[MarshalAs(UnmanagedType.Bool)] public bool fixedSizeSamples;
		[MarshalAs(UnmanagedType.Bool)] public bool temporalCompression;
		public int sampleSize;
		public Guid formatType;
		public IntPtr unkPtr;
		public int formatSize;
		public IntPtr formatPtr;
	}

	[StructLayout(LayoutKind.Sequential)]
	public struct DsRect
	{
		public int left, top, right, bottom;
	}

	[StructLayout(LayoutKind.Sequential, Pack = 2)]
	public struct BitmapInfoHeader
	{
		public int Size;
		public int Width;
		public int Height;
		public short Planes;
		public short BitCount;
		public int Compression;
		public int ImageSize;
		public int XPelsPerMeter;
		public int YPelsPerMeter;
		public int ClrUsed;
		public int ClrImportant;
	}

	[StructLayout(LayoutKind.Sequential)]
	public class VideoInfoHeader
	{
		public DsRect SrcRect;
		public DsRect TargetRect;
		public int BitRate;
		public int BitErrorRate;
		public long AvgTimePerFrame;
		public BitmapInfoHeader BmiHeader;
	}

	/// <summary>The moniker of a capture device: which stand-in camera to open.</summary>
	public sealed class DsMoniker
	{
		internal DsMoniker(int device) { Device = device; }
		internal int Device { get; private set; }
	}

	public class DsDevice
	{
		// The one stand-in camera of this machine.
		internal static readonly string[] CameraNames = { "Stand-in Camera" };

		private DsDevice(string name, DsMoniker mon) { Name = name; Mon = mon; }

		public string Name { get; private set; }
		public DsMoniker Mon { get; private set; }

		public static DsDevice[] GetDevicesOfCat(Guid filterCategory)
		{
			if (filterCategory != FilterCategory.VideoInputDevice)
				return new DsDevice[0];
			DsDevice[] devices = new DsDevice[CameraNames.Length];
			for (int i = 0; i < devices.Length; i++)
				devices[i] = new DsDevice(CameraNames[i], new DsMoniker(i));
			return devices;
		}
	}

	public static class DsFindPin
	{
		public static IPin ByCategory(IBaseFilter filter, Guid category, int index)
		{
			foreach (StandInPin pin in ((IStandInFilter)filter).Pins)
				if (pin.Category == category && index-- == 0)
					return pin;
			return null;
		}

		public static IPin ByDirection(IBaseFilter filter, PinDirection direction, int index)
		{
			foreach (StandInPin pin in ((IStandInFilter)filter).Pins)
				if (pin.Direction == direction && index-- == 0)
					return pin;
			return null;
		}

		public static IPin ByName(IBaseFilter filter, string name)
		{
			foreach (StandInPin pin in ((IStandInFilter)filter).Pins)
				if (pin.Name == name)
					return pin;
			return null;
		}
	}

	public static class DsUtils
	{
		public static void FreeAMMediaType(AMMediaType mediaType)
		{
			if (mediaType.formatPtr != IntPtr.Zero)
				Marshal.FreeCoTaskMem(mediaType.formatPtr);
			mediaType.formatPtr = IntPtr.Zero;
			mediaType.formatSize = 0;
		}
	}

	public static class DsError
	{
		public static void ThrowExceptionForHR(int hr)
		{
			if (hr < 0)
				throw new COMException("DirectShow call failed", hr);
		}
	}

	/// <summary>A video format: subtype, size and bits per pixel, as a pin offers or carries it.</summary>
	internal sealed class VideoFormat
	{
		public VideoFormat(Guid subType, int width, int height, short bitCount)
		{
			SubType = subType; Width = width; Height = height; BitCount = bitCount;
		}

		public Guid SubType { get; private set; }
		public int Width { get; private set; }
		public int Height { get; private set; }
		public short BitCount { get; private set; }

		public AMMediaType ToMediaType()
		{
			VideoInfoHeader v = new VideoInfoHeader();
			v.AvgTimePerFrame = TimeSpan.TicksPerSecond / StandInCamera.FramesPerSecond;
			v.BmiHeader.Size = 40;
			v.BmiHeader.Width = Width;
			v.BmiHeader.Height = Height;
			v.BmiHeader.Planes = 1;
			v.BmiHeader.BitCount = BitCount;
			v.BmiHeader.Compression = SubType == MediaSubType.RGB24 ? 0 : BitConverter.ToInt32(SubType.ToByteArray(), 0);
			v.BmiHeader.ImageSize = Width * Height * BitCount / 8;
			AMMediaType media = new AMMediaType();
			media.majorType = MediaType.Video;
			media.subType = SubType;
			media.fixedSizeSamples = SubType != MediaSubType.MJPG;
			media.temporalCompression = false;
			media.sampleSize = media.fixedSizeSamples ? v.BmiHeader.ImageSize : 0;
			media.formatType = FormatType.VideoInfo;
			media.formatSize = Marshal.SizeOf(typeof(VideoInfoHeader));
			media.formatPtr = Marshal.AllocCoTaskMem(media.formatSize);
			Marshal.StructureToPtr(v, media.formatPtr, false);
			return media;
		}

		public static VideoFormat FromMediaType(AMMediaType media)
		{
			if (media == null || media.formatType != FormatType.VideoInfo || media.formatPtr == IntPtr.Zero)
				return null;
			VideoInfoHeader v = (VideoInfoHeader)Marshal.PtrToStructure(media.formatPtr, typeof(VideoInfoHeader));
			return new VideoFormat(media.subType, v.BmiHeader.Width, v.BmiHeader.Height, v.BmiHeader.BitCount);
		}
	}
}
