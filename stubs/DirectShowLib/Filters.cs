// Stands in for the DirectShow filters CamPrevCap puts in its graph (DirectShowLib.SmartTee,
// VideoRendererDefault, NullRenderer, SampleGrabber) and for the sample the grabber hands its callback.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace DirectShowLib
{
	/// <summary>Splits one video stream to a "Capture" and a "Preview" output.</summary>
	public class SmartTee : DsComObject, IBaseFilter, IStandInFilter
	{
		static SmartTee() { ExtensibleClassFactory.RegisterObjectCreationCallback(HResult.CreateComIdentity); }

		private readonly StandInPin input, capture, preview;

		public SmartTee()
		{
			input = new StandInPin(this, "Input", PinDirection.Input, Guid.Empty, new VideoFormat[0]);
			capture = new StandInPin(this, "Capture", PinDirection.Output, PinCategory.Capture, new VideoFormat[0]);
			preview = new StandInPin(this, "Preview", PinDirection.Output, PinCategory.Preview, new VideoFormat[0]);
		}

		StandInPin[] IStandInFilter.Pins { get { return new[] { input, capture, preview }; } }
		FilterGraph IStandInFilter.Graph { get; set; }
		bool IStandInFilter.Accepts(StandInPin pin, VideoFormat format) { return true; }

		void IStandInFilter.Connected(StandInPin pin, VideoFormat format)
		{
			capture.Format = format;
			preview.Format = format;
		}

		void IStandInFilter.Receive(StandInPin pin, Frame frame)
		{
			capture.Deliver(frame);
			preview.Deliver(frame);
		}
	}

	/// <summary>Discards what it receives.</summary>
	public class NullRenderer : DsComObject, IBaseFilter, IStandInFilter
	{
		static NullRenderer() { ExtensibleClassFactory.RegisterObjectCreationCallback(HResult.CreateComIdentity); }

		private readonly StandInPin input;

		public NullRenderer() { input = new StandInPin(this, "In", PinDirection.Input, Guid.Empty, new VideoFormat[0]); }

		StandInPin[] IStandInFilter.Pins { get { return new[] { input }; } }
		FilterGraph IStandInFilter.Graph { get; set; }
		bool IStandInFilter.Accepts(StandInPin pin, VideoFormat format) { return true; }
		void IStandInFilter.Connected(StandInPin pin, VideoFormat format) { }
		void IStandInFilter.Receive(StandInPin pin, Frame frame) { }
	}

	/// <summary>Shows RGB24 frames in the window set through the graph's IVideoWindow.</summary>
	public class VideoRendererDefault : DsComObject, IBaseFilter, IStandInFilter
	{
		static VideoRendererDefault() { ExtensibleClassFactory.RegisterObjectCreationCallback(HResult.CreateComIdentity); }

		private readonly StandInPin input;
		private readonly object gate = new object();
		private Bitmap latest;
		private bool paintQueued;

		public VideoRendererDefault() { input = new StandInPin(this, "Input", PinDirection.Input, Guid.Empty, new VideoFormat[0]); }

		internal IntPtr Owner { get; set; }
		internal bool Visible { get; set; }
		internal Rectangle Position { get; set; }

		StandInPin[] IStandInFilter.Pins { get { return new[] { input }; } }
		FilterGraph IStandInFilter.Graph { get; set; }
		bool IStandInFilter.Accepts(StandInPin pin, VideoFormat format) { return format.SubType == MediaSubType.RGB24; }
		void IStandInFilter.Connected(StandInPin pin, VideoFormat format) { }

		void IStandInFilter.Receive(StandInPin pin, Frame frame)
		{
			Control window = Owner == IntPtr.Zero || !Visible ? null : Control.FromHandle(Owner);
			if (window == null)
				return;
			// RGB24 rows arrive bottom-up.
			int width = frame.Format.Width, height = frame.Format.Height;
			Bitmap bmp = new Bitmap(width, height, PixelFormat.Format24bppRgb);
			BitmapData bits = bmp.LockBits(new Rectangle(0, 0, width, height), ImageLockMode.WriteOnly, PixelFormat.Format24bppRgb);
			for (int y = 0; y < height; y++)
				Marshal.Copy(frame.Data, (height - 1 - y) * width * 3, bits.Scan0 + y * bits.Stride, width * 3);
			bmp.UnlockBits(bits);
			lock (gate) {
				if (latest != null)
					latest.Dispose();
				latest = bmp;
				if (paintQueued)
					return;
				paintQueued = true;
			}
			try {
				window.BeginInvoke(new MethodInvoker(() => Paint(window)));
			} catch (InvalidOperationException) {
				// the window has gone
				lock (gate) paintQueued = false;
			}
		}

		private void Paint(Control window)
		{
			lock (gate) {
				paintQueued = false;
				if (latest == null)
					return;
				using (Graphics g = window.CreateGraphics())
					g.DrawImage(latest, Position);
			}
		}
	}

	/// <summary>Hands each frame it receives to the callback set by SetCallback.</summary>
	public class SampleGrabber : DsComObject, IBaseFilter, ISampleGrabber, IStandInFilter
	{
		static SampleGrabber() { ExtensibleClassFactory.RegisterObjectCreationCallback(HResult.CreateComIdentity); }

		private readonly StandInPin input, output;
		private Guid majorType, subType, formatType;
		private ISampleGrabberCB callback;
		private int whichMethod;

		public SampleGrabber()
		{
			input = new StandInPin(this, "Input", PinDirection.Input, Guid.Empty, new VideoFormat[0]);
			output = new StandInPin(this, "Output", PinDirection.Output, Guid.Empty, new VideoFormat[0]);
		}

		public int SetMediaType(AMMediaType pmt)
		{
			majorType = pmt.majorType;
			subType = pmt.subType;
			formatType = pmt.formatType;
			return HResult.S_OK;
		}

		public int GetConnectedMediaType(AMMediaType pmt)
		{
			if (input.ConnectedTo == null)
				return HResult.VFW_E_NOT_CONNECTED;
			AMMediaType connected = input.Format.ToMediaType();
			pmt.majorType = connected.majorType;
			pmt.subType = connected.subType;
			pmt.fixedSizeSamples = connected.fixedSizeSamples;
			pmt.temporalCompression = connected.temporalCompression;
			pmt.sampleSize = connected.sampleSize;
			pmt.formatType = connected.formatType;
			pmt.formatSize = connected.formatSize;
			pmt.formatPtr = connected.formatPtr;
			return HResult.S_OK;
		}

		public int SetCallback(ISampleGrabberCB pCallback, int WhichMethodToCallback)
		{
			if (WhichMethodToCallback != 0 && WhichMethodToCallback != 1)
				return HResult.E_INVALIDARG;
			callback = pCallback;
			whichMethod = WhichMethodToCallback;
			return HResult.S_OK;
		}

		StandInPin[] IStandInFilter.Pins { get { return new[] { input, output }; } }
		FilterGraph IStandInFilter.Graph { get; set; }

		bool IStandInFilter.Accepts(StandInPin pin, VideoFormat format)
		{
			return (majorType == Guid.Empty || majorType == MediaType.Video)
				&& (subType == Guid.Empty || subType == format.SubType)
				&& (formatType == Guid.Empty || formatType == FormatType.VideoInfo);
		}

		void IStandInFilter.Connected(StandInPin pin, VideoFormat format) { output.Format = format; }

		void IStandInFilter.Receive(StandInPin pin, Frame frame)
		{
			ISampleGrabberCB cb = callback;
			IntPtr buffer = Marshal.AllocHGlobal(frame.Data.Length);
			try {
				Marshal.Copy(frame.Data, 0, buffer, frame.Data.Length);
				if (cb != null) {
					if (whichMethod == 1)
						cb.BufferCB(frame.Time, buffer, frame.Data.Length);
					else
						cb.SampleCB(frame.Time, new MediaSample(buffer, frame.Data.Length));
				}
				output.Deliver(frame);
			} finally {
				Marshal.FreeHGlobal(buffer);
			}
		}
	}

	internal class MediaSample : DsComObject, IMediaSample
	{
		static MediaSample() { ExtensibleClassFactory.RegisterObjectCreationCallback(HResult.CreateComIdentity); }

		private readonly IntPtr buffer;
		private readonly int size;

		internal MediaSample(IntPtr buffer, int size) { this.buffer = buffer; this.size = size; }

		public int GetPointer(out IntPtr ppBuffer) { ppBuffer = buffer; return HResult.S_OK; }
		public int GetSize() { return size; }
	}
}
