// Stands in for a webcam's DirectShow capture filter: a "Capture" pin streaming RGB24 video and a "Still"
// pin that sends one MJPG (JPEG) picture each time IAMVideoControl.SetMode triggers it, each at the format
// last set on the pin. The picture is a colour gradient with a bar that moves from frame to frame.
using System;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.InteropServices;

namespace DirectShowLib
{
	internal class StandInCamera : DsComObject, IBaseFilter, IAMVideoControl, IStandInFilter
	{
		static StandInCamera() { ExtensibleClassFactory.RegisterObjectCreationCallback(HResult.CreateComIdentity); }

		internal const int FramesPerSecond = 10;

		private static readonly VideoFormat[] CaptureModes = {
			new VideoFormat(MediaSubType.RGB24, 320, 240, 24),
			new VideoFormat(MediaSubType.RGB24, 640, 480, 24),
			new VideoFormat(MediaSubType.RGB24, 1280, 720, 24),
		};
		private static readonly VideoFormat[] StillModes = {
			new VideoFormat(MediaSubType.MJPG, 640, 480, 24),
			new VideoFormat(MediaSubType.MJPG, 1600, 1200, 24),
		};

		private readonly StandInPin capture, still;
		private volatile bool stillTriggered;
		private long frames;

		internal StandInCamera()
		{
			capture = new StandInPin(this, "Capture", PinDirection.Output, PinCategory.Capture, CaptureModes);
			still = new StandInPin(this, "Still", PinDirection.Output, PinCategory.Still, StillModes);
		}

		public int SetMode(IPin pPin, VideoControlFlags Mode)
		{
			if (pPin != still)
				return HResult.E_INVALIDARG;
			if ((Mode & VideoControlFlags.Trigger) != 0)
				stillTriggered = true;
			return HResult.S_OK;
		}

		/// <summary>Called by the running graph once per frame time.</summary>
		internal void Produce()
		{
			long n = frames++;
			double time = (double)n / FramesPerSecond;
			if (capture.ConnectedTo != null)
				capture.Deliver(new Frame(capture.Format, Picture(capture.Format, n), time));
			if (stillTriggered && still.ConnectedTo != null) {
				stillTriggered = false;
				still.Deliver(new Frame(still.Format, Picture(still.Format, n), time));
			}
		}

		private static byte[] Picture(VideoFormat format, long n)
		{
			int width = format.Width, height = format.Height;
			int bar = (int)(n * 8 % width);
			// top-down BGR rows
			byte[] pixels = new byte[width * height * 3];
			for (int y = 0; y < height; y++)
				for (int x = 0; x < width; x++) {
					int i = (y * width + x) * 3;
					pixels[i] = (byte)(255 * x / width);
					pixels[i + 1] = (byte)(255 * y / height);
					pixels[i + 2] = (byte)(Math.Abs(x - bar) < width / 32 ? 255 : 64);
				}
			if (format.SubType == MediaSubType.RGB24) {
				// RGB24 is sent bottom-up
				byte[] rows = new byte[pixels.Length];
				for (int y = 0; y < height; y++)
					Buffer.BlockCopy(pixels, y * width * 3, rows, (height - 1 - y) * width * 3, width * 3);
				return rows;
			}
			using (Bitmap bmp = new Bitmap(width, height, PixelFormat.Format24bppRgb))
			using (MemoryStream jpeg = new MemoryStream()) {
				BitmapData bits = bmp.LockBits(new Rectangle(0, 0, width, height), ImageLockMode.WriteOnly, PixelFormat.Format24bppRgb);
				for (int y = 0; y < height; y++)
					Marshal.Copy(pixels, y * width * 3, bits.Scan0 + y * bits.Stride, width * 3);
				bmp.UnlockBits(bits);
				bmp.Save(jpeg, ImageFormat.Jpeg);
				return jpeg.ToArray();
			}
		}

		StandInPin[] IStandInFilter.Pins { get { return new[] { capture, still }; } }
		FilterGraph IStandInFilter.Graph { get; set; }
		bool IStandInFilter.Accepts(StandInPin pin, VideoFormat format) { return false; }
		void IStandInFilter.Connected(StandInPin pin, VideoFormat format) { }
		void IStandInFilter.Receive(StandInPin pin, Frame frame) { }
	}
}
