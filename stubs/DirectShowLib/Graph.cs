// Stands in for DirectShow's filter graph manager (DirectShowLib.FilterGraph) and the pins of the stand-in
// filters. Every object CamPrevCap gets from this library is a COM object to the runtime, as DirectShow's are,
// so that Marshal.ReleaseComObject accepts it: each class derives from the COM class DsComClass, and its
// creation callback hands the runtime a plain IUnknown, while the methods stay the managed ones below.
// Running the graph starts a streaming thread that makes each camera in it deliver frames downstream.
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Threading;

namespace DirectShowLib
{
	[ComImport, Guid("00beec15-63c1-4349-90e5-77c4a5872c5d")]
	public class DsComClass
	{
	}

	/// <summary>The one class that calls the COM class's constructor (Mono reports that call once, as an
	/// internal call it cannot resolve, and goes on).</summary>
	public abstract class DsComObject : DsComClass
	{
	}

	internal static class HResult
	{
		public const int S_OK = 0;
		public const int E_INVALIDARG = unchecked((int)0x80070057);
		public const int E_NOINTERFACE = unchecked((int)0x80004002);
		public const int VFW_E_INVALIDMEDIATYPE = unchecked((int)0x80040200);
		public const int VFW_E_ALREADY_CONNECTED = unchecked((int)0x80040204);
		public const int VFW_E_NO_ACCEPTABLE_TYPES = unchecked((int)0x80040207);
		public const int VFW_E_NOT_CONNECTED = unchecked((int)0x80040209);
		public const int VFW_E_NOT_IN_GRAPH = unchecked((int)0x8004025F);

		// The creation callback of every DsComObject class: the COM identity behind the managed object.
		internal static IntPtr CreateComIdentity(IntPtr aggregator)
		{
			return Marshal.GetIUnknownForObject(new object());
		}
	}

	/// <summary>One frame (or still) of video: its format, its bytes, its time in seconds.</summary>
	internal sealed class Frame
	{
		public Frame(VideoFormat format, byte[] data, double time) { Format = format; Data = data; Time = time; }
		public VideoFormat Format { get; private set; }
		public byte[] Data { get; private set; }
		public double Time { get; private set; }
	}

	/// <summary>What the graph needs of each stand-in filter.</summary>
	internal interface IStandInFilter
	{
		StandInPin[] Pins { get; }
		FilterGraph Graph { get; set; }
		bool Accepts(StandInPin input, VideoFormat format);
		void Connected(StandInPin input, VideoFormat format);
		void Receive(StandInPin input, Frame frame);
	}

	internal class StandInPin : DsComObject, IPin, IAMStreamConfig
	{
		static StandInPin() { ExtensibleClassFactory.RegisterObjectCreationCallback(HResult.CreateComIdentity); }

		private readonly VideoFormat[] caps;

		internal StandInPin(IStandInFilter owner, string name, PinDirection direction, Guid category, VideoFormat[] caps)
		{
			Owner = owner; Name = name; Direction = direction; Category = category;
			this.caps = caps;
			Format = caps.Length > 0 ? caps[0] : null;
		}

		internal IStandInFilter Owner { get; private set; }
		internal string Name { get; private set; }
		internal PinDirection Direction { get; private set; }
		internal Guid Category { get; private set; }
		internal VideoFormat Format { get; set; }
		internal StandInPin ConnectedTo { get; set; }

		internal void Deliver(Frame frame)
		{
			StandInPin to = ConnectedTo;
			if (to != null)
				to.Owner.Receive(to, frame);
		}

		public int GetNumberOfCapabilities(out int piCount, out int piSize)
		{
			piCount = caps.Length;
			piSize = 128; // size of VIDEO_STREAM_CONFIG_CAPS
			return HResult.S_OK;
		}

		public int GetStreamCaps(int iIndex, out AMMediaType ppmt, IntPtr pSCC)
		{
			ppmt = null;
			if (iIndex < 0 || iIndex >= caps.Length)
				return HResult.E_INVALIDARG;
			ppmt = caps[iIndex].ToMediaType();
			return HResult.S_OK;
		}

		public int GetFormat(out AMMediaType pmt)
		{
			VideoFormat format = Format;
			pmt = format == null ? null : format.ToMediaType();
			return format == null ? HResult.VFW_E_NOT_CONNECTED : HResult.S_OK;
		}

		public int SetFormat(AMMediaType pmt)
		{
			VideoFormat wanted = VideoFormat.FromMediaType(pmt);
			if (wanted == null)
				return HResult.VFW_E_INVALIDMEDIATYPE;
			if (ConnectedTo != null)
				return HResult.VFW_E_ALREADY_CONNECTED;
			foreach (VideoFormat cap in caps)
				if (cap.SubType == wanted.SubType && cap.Width == wanted.Width && cap.Height == wanted.Height) {
					Format = cap;
					return HResult.S_OK;
				}
			return HResult.VFW_E_INVALIDMEDIATYPE;
		}
	}

	public class FilterGraph : DsComObject, IFilterGraph2, IMediaControl, IVideoWindow
	{
		static FilterGraph() { ExtensibleClassFactory.RegisterObjectCreationCallback(HResult.CreateComIdentity); }

		private readonly List<IStandInFilter> filters = new List<IStandInFilter>();
		private readonly object gate = new object();
		private object run; // the token of the current run; null when stopped

		public int AddFilter(IBaseFilter pFilter, string pName)
		{
			IStandInFilter filter = pFilter as IStandInFilter;
			if (filter == null)
				return HResult.E_INVALIDARG;
			lock (gate) {
				if (filter.Graph != this) {
					filter.Graph = this;
					filters.Add(filter);
				}
			}
			return HResult.S_OK;
		}

		public int AddSourceFilterForMoniker(DsMoniker pMoniker, object pCtx, string lpcwstrFilterName, out IBaseFilter ppFilter)
		{
			ppFilter = null;
			if (pMoniker == null || pMoniker.Device < 0 || pMoniker.Device >= DsDevice.CameraNames.Length)
				return HResult.E_INVALIDARG;
			ppFilter = new StandInCamera();
			return AddFilter(ppFilter, lpcwstrFilterName);
		}

		public int Connect(IPin ppinOut, IPin ppinIn)
		{
			StandInPin from = ppinOut as StandInPin;
			StandInPin to = ppinIn as StandInPin;
			if (from == null || to == null || from.Direction != PinDirection.Output || to.Direction != PinDirection.Input)
				return HResult.E_INVALIDARG;
			if (from.Owner.Graph != this || to.Owner.Graph != this)
				return HResult.VFW_E_NOT_IN_GRAPH;
			if (from.ConnectedTo != null || to.ConnectedTo != null)
				return HResult.VFW_E_ALREADY_CONNECTED;
			VideoFormat format = from.Format;
			if (format == null || !to.Owner.Accepts(to, format))
				return HResult.VFW_E_NO_ACCEPTABLE_TYPES;
			from.ConnectedTo = to;
			to.ConnectedTo = from;
			to.Format = format;
			to.Owner.Connected(to, format);
			return HResult.S_OK;
		}

		public int Run()
		{
			lock (gate) {
				if (run != null)
					return HResult.S_OK;
				object token = run = new object();
				Thread streaming = new Thread(() => Stream(token));
				streaming.IsBackground = true;
				streaming.Name = "Stand-in DirectShow streaming";
				streaming.Start();
			}
			return HResult.S_OK;
		}

		public int Stop()
		{
			lock (gate) {
				run = null;
				Monitor.PulseAll(gate);
			}
			return HResult.S_OK;
		}

		private void Stream(object token)
		{
			while (true) {
				StandInCamera[] cameras;
				lock (gate) {
					if (run != token)
						return;
					List<StandInCamera> found = new List<StandInCamera>();
					foreach (IStandInFilter filter in filters)
						if (filter is StandInCamera)
							found.Add((StandInCamera)filter);
					cameras = found.ToArray();
				}
				foreach (StandInCamera camera in cameras)
					camera.Produce();
				lock (gate) {
					if (run == token)
						Monitor.Wait(gate, 1000 / StandInCamera.FramesPerSecond);
				}
			}
		}

		private VideoRendererDefault Renderer()
		{
			lock (gate) {
				foreach (IStandInFilter filter in filters)
					if (filter is VideoRendererDefault)
						return (VideoRendererDefault)filter;
			}
			return null;
		}

		public int put_Owner(IntPtr Owner)
		{
			VideoRendererDefault renderer = Renderer();
			if (renderer == null)
				return HResult.E_NOINTERFACE;
			renderer.Owner = Owner;
			return HResult.S_OK;
		}

		public int put_WindowStyle(WindowStyle WindowStyle)
		{
			return Renderer() == null ? HResult.E_NOINTERFACE : HResult.S_OK;
		}

		public int put_Visible(OABool Visible)
		{
			VideoRendererDefault renderer = Renderer();
			if (renderer == null)
				return HResult.E_NOINTERFACE;
			renderer.Visible = Visible != OABool.False;
			return HResult.S_OK;
		}

		public int SetWindowPosition(int Left, int Top, int Width, int Height)
		{
			VideoRendererDefault renderer = Renderer();
			if (renderer == null)
				return HResult.E_NOINTERFACE;
			renderer.Position = new System.Drawing.Rectangle(Left, Top, Width, Height);
			return HResult.S_OK;
		}
	}
}
