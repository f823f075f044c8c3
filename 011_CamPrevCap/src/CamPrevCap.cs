/*
 * Wraps a DirectShow video-input device so a caller can show a live preview in a WinForms
 * PictureBox and save single frames as JPEG or TIFF files. Device discovery runs lazily in
 * verifyCamCount, which fills the name and index tables that SelectedDevice and Start read. Start
 * builds a filter graph once through SetupGraph and runs it. The graph feeds a sample grabber from
 * either the camera's still pin or a tee's capture branch, and the grabber calls BufferCB on a
 * streaming thread. BufferCB builds Bitmaps only while an acquire is pending and signals the
 * ManualResetEvent that AcquireJPEG and AcquireTIFF wait on. Changing the device or preview box
 * tears the graph down through CloseInterfaces, so the next Start rebuilds it.
 */
using System;
using System.IO;
using System.Runtime.InteropServices;
using System.Threading;
using System.Drawing;
using System.Drawing.Imaging;
using System.Windows.Forms;

using DirectShowLib;

namespace CamPrevCap
{
	/// <summary>
	/// Implements ISampleGrabberCB so the grabber created in SetupGraph calls back into this
	/// instance; ConfigureSampleGrabber registers it in mode 1, which selects BufferCB rather than
	/// SampleCB.
	/// </summary>
	public class CamPrevCap : ISampleGrabberCB, IDisposable
	{
		/// <summary>
		/// -1 means not yet enumerated; it stays -1 when no devices are found, so every later query
		/// enumerates again.
		/// </summary>
		private int _nDevices = -1;
		private string [] _sDeviceNames = null;
		/// <summary>
		/// Maps each kept position in _sDeviceNames to that device's position in the full
		/// DirectShow enumeration; Start uses it to index a fresh enumeration.
		/// </summary>
		private int [] _sDeviceIndices = null;
		private int _selDev = -1;

		private PictureBox _pBox;
		private Bitmap _bmap;
		/// <summary>
		/// First frame converted while an acquire is pending; BufferCB fills it only when it is
		/// null, and AcquireTIFF waits for it, saves it and disposes it.
		/// </summary>
		private Bitmap _bmap_acquire;
		/// <summary>
		/// Raw bytes of the last MJPG frame; AcquireJPEG writes them to disk unchanged and then
		/// clears the field.
		/// </summary>
		private byte[] acquired_jpg;
		/// <summary>
		/// Gate for BufferCB: frames arriving while this is false are only counted in m_Dropped.
		/// </summary>
		private bool bAcquire;

		private IFilterGraph2 m_FilterGraph = null;
		private IMediaControl m_mediaCtrl = null;

		/// <summary>
		/// Set while a callback is converting a buffer, so a second callback arriving meanwhile is
		/// counted as dropped instead of overwriting the bitmaps; volatile because callbacks run on
		/// a streaming thread.
		/// </summary>
		private volatile bool m_bGotOne = false;
		/// <summary>
		/// Manual-reset, so it stays signalled after a frame until someone calls Reset.
		/// </summary>
		private ManualResetEvent m_PictureReady = null;
		private bool m_bRunning = false;
		private int m_videoWidth = 0;
		private int m_videoHeight = 0;
		private int m_stride = 0;
		public int m_Dropped = 0;

		/// <summary>
		/// True when UseStillPin found a still format larger than the video size; the grabber is
		/// then fed from the still pin, and Width and Height report the still size.
		/// </summary>
		private bool m_useStill = false;
		private bool m_useJPEG = false;
		private int m_imageWidth = 0;
		private int m_imageHeight = 0;
		private int m_imageBitsPerPixel = 0;
		/// <summary>
		/// Subtype of the frames reaching the grabber; BufferCB branches on it (MJPG, YUY2, or
		/// anything else as RGB24).
		/// </summary>
		private Guid m_imageType;
		private IPin m_pinStill = null;
		private IAMVideoControl m_VidControl = null;

		#region Friend interfaces
		[DllImport("Kernel32.dll", EntryPoint="RtlMoveMemory")]
		private static extern void CopyMemory(IntPtr Destination, IntPtr Source, [MarshalAs(UnmanagedType.U4)] int Length);
		#endregion

		#region Properties
		/// <summary>
		/// Meaningful only after SetupGraph has run UseStillPin; false before then.
		/// </summary>
		public bool UseJPEG
		{
			get {return m_useJPEG;}
		}
		public int Width
		{
			get	{
				if (m_useStill)
					return m_imageWidth;
				return m_videoWidth;
			}
		}
		public int Height
		{
			get	{
				if (m_useStill)
					return m_imageHeight;
				return m_videoHeight;
			}
		}
		public int Stride
		{
			get	{return m_stride;}
		}

		/// <summary>
		/// report appropriate resolution for print
		/// </summary>
		public int Resolution
		{
			// Starts the graph if needed so the size fields are filled, then rates the larger of
			// the still and video frames for printing.
			get	{
				if (!IsRunning)
					Start();
				if (m_imageWidth >= m_videoWidth)
					return imageSize2Resolution(m_imageWidth, m_imageHeight);
				return imageSize2Resolution(m_videoWidth, m_videoHeight);
			}
		}

		public bool IsRunning
		{
			get	{return m_bRunning;}
		}

		public int SelectedDevice
		{
			get	{ return _selDev; }
			set	{
				// Out-of-range values are ignored silently. Choosing a different device closes the
				// graph, so the caller must call Start again.
				verifyCamCount();
				if ((value < 0) || (value > (_nDevices - 1)))
					return;
				if (value != _selDev)
					CloseInterfaces();
				_selDev = value;
			}
		}

		/// <summary>
		/// PictureBox for preview display
		/// </summary>
		public PictureBox PreviewBox
		{
			get	{ return _pBox; }
			// Replacing the box forces a rebuild because SetupGraph picks a video renderer or a
			// null renderer depending on whether a box is set; the graph restarts only if it was
			// running.
			set	{
				if (value != _pBox) {
					bool wasRunning = IsRunning;
					CloseInterfaces();
					_pBox = value;
					if(wasRunning) Start();
				}
			}
		}
		#endregion

		/// <summary>
		/// tell us number of available cameras
		/// </summary>
		public int numCamDevices()
		{
			// Returns -1, not 0, when no devices exist, since verifyCamCount leaves the counter
			// untouched then.
			verifyCamCount();
			return _nDevices;
		}

		/// <summary>
		/// get a video input device name from the list
		/// of enumerated cameras
		/// </summary>
		public string camName(int idx)
		{
			verifyCamCount();
			// Returns an empty string for out-of-range indexes.
			if ((idx < 0) || (idx > (_nDevices - 1)))
				return("");
			return (_sDeviceNames[idx]);
		}

		/// <summary>
		/// force refresh
		/// </summary>
		public void ForceRefresh()
		{
			// Clears a leftover frame-ready signal so the next wait blocks for a new frame; does
			// nothing before Start has created the event.
			if(m_PictureReady!=null) m_PictureReady.Reset();
		}

		/// <summary>
		/// acquire a JPEG frame and save it
		/// </summary>
		public bool AcquireJPEG(string strFileName)
		{
			if (!m_bRunning)
				Start();
			// Start can return quietly without running (no device selected, or index out of
			// range), hence the second check.
			if (!m_bRunning)
				return false;
			// Opens the BufferCB gate; frames arriving before this point are dropped.
			bAcquire = true;

			// Trigger asks the still pin for one still; without a still pin the next grabber frame
			// from the tee is taken.
			if (m_VidControl != null)
				DsError.ThrowExceptionForHR(m_VidControl.SetMode(m_pinStill, VideoControlFlags.Trigger));
			// Waits up to 5 s for BufferCB to signal; the event is not reset before this wait, so
			// a signal left set from an earlier frame satisfies it at once.
			bool bReady = m_PictureReady.WaitOne(5000, false);
			bAcquire = false;
			// The JPEG path writes raw bytes and does not need the Bitmap copy BufferCB made, so
			// it is discarded here.
			if (_bmap_acquire != null) {
				_bmap_acquire.Dispose();
				_bmap_acquire = null;
			}
			if (!bReady)
				return false;
			m_PictureReady.Reset();

			// acquired_jpg is filled only for MJPG frames, so for YUY2 or RGB24 cameras this
			// returns false even when a frame arrived.
			if (acquired_jpg != null) {
				// FileMode.Create overwrites an existing file.
				BinaryWriter w = new BinaryWriter(new FileStream(strFileName, FileMode.Create));
				w.Write(acquired_jpg);
				w.Close();
				acquired_jpg=null;
				return true;
			}
			return false;
		}

		/// <summary>
		/// acquire a TIFF frame and save it
		/// </summary>
		public bool AcquireTIFF(string strFileName)
		{
			// An image built by a frame after an earlier AcquireTIFF timed out would be saved in
			// place of the new still.
			_bmap_acquire = null;
			if (!m_bRunning)
				Start();
			if (!m_bRunning)
				return false;
			bAcquire = true;

			if (m_VidControl != null)
				DsError.ThrowExceptionForHR(m_VidControl.SetMode(m_pinStill, VideoControlFlags.Trigger));

			// wait until JPEG received or TIFF created
			do {
				// A signal left from an earlier frame returns at once while _bmap_acquire is still
				// null (it was cleared above), so each pass resets the event and waits again, up
				// to 10 s per pass.
				if (!m_PictureReady.WaitOne(10000, false))
					return false;
				m_PictureReady.Reset();
			} while (_bmap_acquire == null);

			try {
				bAcquire = false;
				// Derives a DPI from the pixel size so the TIFF prints at letter-paper size.
				int iRes = this.Resolution;
				_bmap_acquire.SetResolution(iRes, iRes);
				_bmap_acquire.Save(strFileName, ImageFormat.Tiff);
				_bmap_acquire.Dispose();
				_bmap_acquire = null;
			} catch (Exception) {
				// Any failure while setting resolution or saving is reported as false rather than
				// thrown.
				return false;
			}
			return true;
		}

		/// <summary>
		/// start streaming
		/// </summary>
		public void Start()
		{
			// no camera selected
			if (_selDev < 0)
				return;

			// Created once and kept across graph rebuilds; Dispose closes it.
			if (m_PictureReady == null)
				m_PictureReady = new ManualResetEvent(false);

			DsDevice[] capDevices;
			// Enumerates again and applies the stored mapping; the bounds checks below return
			// quietly if the list has shrunk since verifyCamCount.
			capDevices = DsDevice.GetDevicesOfCat( FilterCategory.VideoInputDevice );
			// invalid camera selection
			if (_selDev >= _sDeviceIndices.Length)
				return;
			int j = _sDeviceIndices[_selDev];
			if (j >= capDevices.Length)
				return;

			if (m_FilterGraph == null) {
				// The graph is built once per device; CloseInterfaces nulls m_FilterGraph so the
				// next Start rebuilds it.
				SetupGraph(capDevices[j],0,0,0);
				m_bRunning=false;
			}
			if (!m_bRunning) {
				DsError.ThrowExceptionForHR(m_mediaCtrl.Run());
				m_bRunning = true;
			}
		}

		/// <summary>
		/// pause streaming
		/// </summary>
		public void Pause()
		{
			// Only clears the flag; the graph itself is not stopped, and the next Start calls Run
			// again.
			if (m_bRunning) 
				m_bRunning = false;
		}

		~CamPrevCap()
		{
			// Dispose does not suppress finalization, so it can run twice; its null checks
			// tolerate that.
			Dispose();
		}

		/// <summary>
		/// final cleanup
		/// </summary>
		public void Dispose()
		{
			// Stops the graph before releasing the bitmap and event its callback writes to.
			CloseInterfaces();
			if (_bmap != null)
				_bmap.Dispose();
			_bmap = null;
			if (m_PictureReady != null) {
				m_PictureReady.Close();
				m_PictureReady = null;
			}
			_sDeviceNames = null;
			// Resetting to -1 makes the next device query enumerate again.
			_nDevices = -1;
		}

		#region Graph building
		/// <summary>
		/// Builds capture source to SmartTee. The tee's Preview output goes to a video renderer
		/// when a PictureBox is set, otherwise to a null renderer, and the sample grabber is fed
		/// from the camera's still pin or the tee's Capture output. Before connecting, the sensor
		/// pin is set to its largest format under the pixel cap. As side effects it fills the size
		/// fields, m_imageType, m_useStill and m_useJPEG.
		/// </summary>
		private void SetupGraph(DsDevice dev, int iFrameRate, int iWidth, int iHeight)
		{
			int hr;
			ISampleGrabber sampGrabber = null;
			IBaseFilter capFilter = null;
			IPin pinOut = null;
			IPin pinTee = null;

			// m_mediaCtrl is the same COM object through a second interface; CloseInterfaces
			// releases both references.
			m_FilterGraph = (IFilterGraph2) new FilterGraph();
			m_mediaCtrl = m_FilterGraph as IMediaControl;
			try
			{
				// Add the video device
				hr = m_FilterGraph.AddSourceFilterForMoniker(dev.Mon, null, dev.Name, out capFilter);
				DsError.ThrowExceptionForHR(hr);

				// build tee graph for filters greater than maximum resolution
				IBaseFilter tee = (IBaseFilter) new SmartTee();
				IPin pinSensor=null;
				IPin pinTo = null;
				try {
					hr = m_FilterGraph.AddFilter(tee, "SmartTee");
					DsError.ThrowExceptionForHR(hr);

					// get pins
					pinSensor = DsFindPin.ByCategory(capFilter, PinCategory.Capture, 0);
					// Must come before Connect, because the format is negotiated when the pins
					// connect.
					SetHighestResolution(pinSensor);
					pinTo = DsFindPin.ByDirection(tee, PinDirection.Input, 0);
					hr = m_FilterGraph.Connect(pinSensor, pinTo);
					DsError.ThrowExceptionForHR(hr);

					// get the second pin from tee
					pinTee = DsFindPin.ByName(tee, "Capture");
					pinOut = DsFindPin.ByName(tee, "Preview");
				}
				finally
				{
					if (pinSensor != null)
						Marshal.ReleaseComObject(pinSensor);
					if (pinSensor != pinTo)
						Marshal.ReleaseComObject(pinTo);
				}

				// get renderer
				IBaseFilter outFilter = null;
				if (_pBox != null) {
					outFilter = new VideoRendererDefault() as IBaseFilter;
					hr = m_FilterGraph.AddFilter(outFilter, "Renderer");
				}
				else {
					outFilter = new NullRenderer() as IBaseFilter;
					hr = m_FilterGraph.AddFilter(outFilter, "Null Renderer");
				}
				DsError.ThrowExceptionForHR(hr);

				// hook up to tee or tap
				IPin pinIn = DsFindPin.ByDirection(outFilter, PinDirection.Input, 0);
				hr = m_FilterGraph.Connect(pinOut, pinIn);
				DsError.ThrowExceptionForHR(hr);

				// The graph exposes IVideoWindow from its video renderer; it is used only when a
				// PictureBox is present.
				IVideoWindow vW = m_FilterGraph as IVideoWindow;
				if (_pBox != null)
				{
					// Set the render window
					hr = vW.put_Owner(_pBox.Handle);
					DsError.ThrowExceptionForHR(hr);

					// Set up the window
					hr = vW.put_WindowStyle(WindowStyle.Child | WindowStyle.ClipSiblings | WindowStyle.ClipChildren);
					DsError.ThrowExceptionForHR(hr);

					// Make the video window as large as the picturebox
					System.Drawing.Rectangle rc = _pBox.ClientRectangle;
					// Sizes the video window to the box's client area at build time.
					hr = vW.SetWindowPosition(0, 0, rc.Right, rc.Bottom);
					DsError.ThrowExceptionForHR(hr);

					vW.put_Visible(OABool.True);
				}
				// get dimensions from camera pin
				SavePinSizeInfo(DsFindPin.ByCategory(capFilter, PinCategory.Capture, 0), out m_videoWidth, out m_videoHeight, out m_stride, out m_imageType);

				m_stride = m_videoWidth * 3;

				// identify and set up still pin
				m_pinStill = null;
				m_VidControl = null;
				// UseStillPin opens a separate temporary graph on the same device; it compares
				// against the video size just read, so the still pin is used only if it offers a
				// larger frame.
				m_useStill = UseStillPin(dev);
				if (m_useStill) {
					m_pinStill = DsFindPin.ByCategory(capFilter, PinCategory.Still, 0);
					m_VidControl = capFilter as IAMVideoControl;
					SetPinParams(m_pinStill, m_imageWidth/1, m_imageHeight/1, m_imageBitsPerPixel);
				}

				// create sample grabber
				sampGrabber = new SampleGrabber() as ISampleGrabber;
				IBaseFilter baseGrabFlt = sampGrabber as IBaseFilter;
				ConfigureSampleGrabber(sampGrabber);
				hr = m_FilterGraph.AddFilter(baseGrabFlt, "Ds.NET Grabber");
				DsError.ThrowExceptionForHR(hr);

				// connect the sample grabber
				IPin pinGrab = DsFindPin.ByDirection(baseGrabFlt, PinDirection.Input, 0);
				// With a still pin, ConfigureSampleGrabber sets no media type, so the grabber
				// takes the pin's native type. Otherwise RGB24 is forced and m_imageType is set to
				// match, so BufferCB takes the RGB24 branch.
				if (m_useStill) {
					hr = m_FilterGraph.Connect(m_pinStill, pinGrab);
				}
				else {
					hr = m_FilterGraph.Connect(pinTee, pinGrab);
					m_imageType = MediaSubType.RGB24;
				}
				DsError.ThrowExceptionForHR(hr);
			}
			finally
			{
				if (sampGrabber != null)
				{
					// The graph holds its own reference to the grabber filter, so releasing this
					// one keeps the callback in place.
					Marshal.ReleaseComObject(sampGrabber); sampGrabber = null;
				}
			}
		}
		#endregion

		#region Set Config Params
		/// <summary>
		/// Reads the grabber's negotiated VideoInfo format into the size fields; stride is width
		/// times whole bytes per pixel, so 640 wide at 24 bits gives 1920.
		/// </summary>
		private void SaveSizeInfo(ISampleGrabber sampGrabber)
		{
			int hr;
			AMMediaType media = new AMMediaType();
			hr = sampGrabber.GetConnectedMediaType(media);
			DsError.ThrowExceptionForHR(hr);

			if ((media.formatType != FormatType.VideoInfo) || (media.formatPtr == IntPtr.Zero))
				throw new NotSupportedException("Unknown Grabber Media Format");

			VideoInfoHeader videoInfoHeader = (VideoInfoHeader)Marshal.PtrToStructure(media.formatPtr, typeof(VideoInfoHeader));
			m_videoWidth = videoInfoHeader.BmiHeader.Width;
			m_videoHeight = videoInfoHeader.BmiHeader.Height;
			m_stride = m_videoWidth * (videoInfoHeader.BmiHeader.BitCount / 8);

			DsUtils.FreeAMMediaType(media);
			media = null;
		}

		private void ConfigureSampleGrabber(ISampleGrabber sampGrabber)
		{
			int hr;
			if (!m_useStill) {
				AMMediaType media = new AMMediaType();
				media.majorType = MediaType.Video;
				media.subType = MediaSubType.RGB24;
					media.formatType = FormatType.VideoInfo;
				hr = sampGrabber.SetMediaType(media);
				DsError.ThrowExceptionForHR(hr);
				DsUtils.FreeAMMediaType(media);
				media = null;
			}

			// Mode 1 makes DirectShow call BufferCB with each buffer; mode 0 would call SampleCB.
			hr = sampGrabber.SetCallback(this, 1);
			DsError.ThrowExceptionForHR(hr);
		}

		/// <summary>
		/// Edits the capture pin's current format, found through the builder; a zero or negative
		/// argument leaves that field unchanged. AvgTimePerFrame is in 100 ns units, so 30 fps
		/// gives 10000000/30 = 333333.
		/// </summary>
		private void SetConfigParms(ICaptureGraphBuilder2 capGraph, IBaseFilter capFilter, int iFrameRate, int iWidth, int iHeight)
		{
			int hr;
			object o;
			
			// Find the stream config interface
			hr = capGraph.FindInterface(PinCategory.Capture, MediaType.Video, capFilter, typeof(IAMStreamConfig).GUID, out o);

			IAMStreamConfig videoStreamConfig = o as IAMStreamConfig;
			if (videoStreamConfig == null)
				throw new Exception("Failed to get IAMStreamConfig");

			hr = videoStreamConfig.GetFormat(out AMMediaType media);
			DsError.ThrowExceptionForHR(hr);

			VideoInfoHeader v = new VideoInfoHeader();
			Marshal.PtrToStructure(media.formatPtr, v);

			if (iFrameRate > 0)
				v.AvgTimePerFrame = 10000000/iFrameRate;

			if (iWidth > 0)
				v.BmiHeader.Width = iWidth;

			if (iHeight > 0)
				v.BmiHeader.Height = iHeight;

			Marshal.StructureToPtr(v, media.formatPtr, false);

			hr = videoStreamConfig.SetFormat(media);
			DsError.ThrowExceptionForHR(hr);

			DsUtils.FreeAMMediaType(media);
			media = null;
		}
		/// <summary>
		/// Scans every capability and applies the one with the most pixels under 5,040,000 whose
		/// width and height both exceed m_imageWidth and m_imageHeight and whose bit depth is
		/// nonzero. Example: given 1920x1080 (2,073,600) and 2592x1944 (5,038,848), the latter
		/// wins, while 2600x1950 (5,070,000) is skipped. If nothing qualifies, the pin is left
		/// alone.
		/// </summary>
		private void SetHighestResolution(IPin pPin)
		{
			IAMStreamConfig videoStreamConfig = pPin as IAMStreamConfig;
			videoStreamConfig.GetNumberOfCapabilities(out int iCount, out int iSize);
			// Buffer for the capability structure GetStreamCaps writes; it is reused on every pass
			// and freed after the loop.
			IntPtr TaskMemPointer = Marshal.AllocCoTaskMem(iSize);
			VideoInfoHeader v = new VideoInfoHeader();
			AMMediaType media;
			int iResolutionMax=0;
			int iMaxWidth = 0;
			int iMaxHeight = 0;
			int iMaxBit = 0;
			int iResolution;

			for (int i = 0; i < iCount; i++)
			{
				videoStreamConfig.GetStreamCaps(i, out media, TaskMemPointer);
				v = (VideoInfoHeader)Marshal.PtrToStructure(media.formatPtr, typeof(VideoInfoHeader));
				if ((v.BmiHeader.Width > m_imageWidth) && (v.BmiHeader.Height > m_imageHeight) && (v.BmiHeader.BitCount != 0)) {
					int iWidth, iHeight, iBit;
					iWidth = v.BmiHeader.Width;
					iHeight = v.BmiHeader.Height;
					iBit = v.BmiHeader.BitCount;

					// keep the largest pixel count below the limit
					iResolution = iWidth * iHeight;
					if ((iResolution > iResolutionMax) && (iResolution < 5040000)) {
						iMaxWidth = iWidth;
						iMaxHeight = iHeight;
						iMaxBit = iBit;
						iResolutionMax = iResolution;
					}
				}
				DsUtils.FreeAMMediaType(media);
				media = null;
			}

			Marshal.FreeCoTaskMem(TaskMemPointer);

			if (iResolutionMax > 0)
				SetPinParams(pPin, iMaxWidth, iMaxHeight, iMaxBit);
		}
		#endregion

		#region utility routines
		/// <summary>
		/// determine whether the still pin is in use
		/// </summary>
		private bool UseStillPin(DsDevice dsDev)
		{
			// Builds a throwaway graph only to read the still pin's capabilities, leaving the main
			// graph's pins untouched.
			IPin pinStill = null;
			IFilterGraph2 pFG = null;
			IBaseFilter pCap = null;
			bool bUseStill = false;

			pinStill = null;
			pFG = null;
			pCap = null;

			// default
			m_useJPEG = false;

			try {
				// get graph
				pFG = new FilterGraph() as IFilterGraph2;

				// Get the video device
				DsError.ThrowExceptionForHR(pFG.AddSourceFilterForMoniker(dsDev.Mon, null, dsDev.Name, out pCap));
				// Get the capture device's still pin
				pinStill = DsFindPin.ByCategory(pCap, PinCategory.Still, 0);
				if (pinStill == null)
				{
					Marshal.ReleaseComObject(pFG);
					Marshal.ReleaseComObject(pCap);
					return false;
				}

				IAMStreamConfig videoStreamConfig = pinStill as IAMStreamConfig;
				videoStreamConfig.GetNumberOfCapabilities(out int iCount, out int iSize);
				IntPtr TaskMemPointer = Marshal.AllocCoTaskMem(iSize);
				VideoInfoHeader v = new VideoInfoHeader();

				// default the dimensions in the event they aren't found in stream
				m_imageHeight = m_videoHeight;
				m_imageWidth = m_videoWidth;

				for (int i = 0; i < iCount; i++)
				{
					AMMediaType mediaType;
					videoStreamConfig.GetStreamCaps(i, out mediaType, TaskMemPointer);
					v = (VideoInfoHeader)Marshal.PtrToStructure(mediaType.formatPtr, typeof(VideoInfoHeader));
					if ((v.BmiHeader.Width > m_imageWidth) && (v.BmiHeader.Height > m_imageHeight) && (v.BmiHeader.BitCount != 0)) {
						m_imageWidth = v.BmiHeader.Width;
						m_imageHeight = v.BmiHeader.Height;
						m_imageBitsPerPixel = v.BmiHeader.BitCount;
						m_imageType = mediaType.subType;
						bUseStill = true;
					}
					DsUtils.FreeAMMediaType(mediaType);
					mediaType = null;
				}

				Marshal.FreeCoTaskMem(TaskMemPointer);

				// determine whether JPEG
				if (bUseStill && (m_imageType == MediaSubType.MJPG))
					m_useJPEG = true;
			}
			finally {
				if (pFG != null)
				{
					Marshal.ReleaseComObject(pFG);
					pFG = null;
				}
				if (pinStill != null)
				{
					Marshal.ReleaseComObject(pinStill);
					pinStill = null;
				}
			}
			return bUseStill;
		}

		/// <summary>
		/// determine dimensions associated with pin
		/// </summary>
		private void SavePinSizeInfo(IPin pin, out int width, out int height, out int stride, out Guid imageType)
		{
			AMMediaType media;

			// Reads the pin's current format, not a negotiated one; stride assumes whole bytes per
			// pixel, so 1280 wide at 16 bits gives 2560.
			int hr = (pin as IAMStreamConfig).GetFormat(out media);
			DsError.ThrowExceptionForHR(hr);
			try
			{
				VideoInfoHeader v = new VideoInfoHeader();
				Marshal.PtrToStructure(media.formatPtr, v);
				width = v.BmiHeader.Width;
				height = v.BmiHeader.Height;
				stride = width * (v.BmiHeader.BitCount / 8);
				imageType = media.subType;
			}
			finally
			{
				DsUtils.FreeAMMediaType(media);
				media = null;
			}
		}

		/// <summary>
		/// determine resolution for 8.5x11" letter paper
		/// </summary>
		private int imageSize2Resolution(int width, int height)
		{
			// force resolution determination to use smaller of the two axes
			double dWidth = 8.5;
			double dHeight = 11.0;
			// Maps the longer side to 11 in and the shorter to 8.5 in, truncates each
			// pixels-per-inch, and takes the smaller so the whole image fits the page. Example:
			// for 2592x1944, 2592/11 gives 235 and 1944/8.5 gives 228, so the result is 228.
			// Square images count as portrait.
			if (width > height) {
				dWidth = 11.0;
				dHeight = 8.5;
			}

			int iWidthInch = (int)(width / dWidth);
			int iHeightInch = (int)(height / dHeight);

			return (Math.Min(iWidthInch, iHeightInch));
		}

		/// <summary>
		/// make specific modifications to the sensor pin
		/// </summary>
		private void SetPinParams(IPin pin, int width, int height, int bpp)
		{
			// Overwrites only width, height and bit depth in the pin's current format; other
			// fields stay as GetFormat returned them, and SetFormat throws if the driver rejects
			// the combination.
			IAMStreamConfig videoStreamConfig = pin as IAMStreamConfig;
			int hr = videoStreamConfig.GetFormat(out AMMediaType media);
			DsError.ThrowExceptionForHR(hr);
			try
			{
				VideoInfoHeader v = new VideoInfoHeader();
				Marshal.PtrToStructure(media.formatPtr, v);
				v.BmiHeader.Width = width;
				v.BmiHeader.Height = height;
				v.BmiHeader.BitCount =(short) bpp;
				Marshal.StructureToPtr(v, media.formatPtr, false);
				hr = videoStreamConfig.SetFormat(media);
				DsError.ThrowExceptionForHR(hr);
			}
			finally
			{
				DsUtils.FreeAMMediaType(media);
				media = null;
			}
		}
		#endregion

		#region ISampleGrabberCB Members
		/// <summary>
		/// Not the callback selected by mode 1; it wraps the sample memory in _bmap directly rather
		/// than copying it.
		/// </summary>
		int ISampleGrabberCB.SampleCB(double SampleTime, IMediaSample pSample)
		{
			if (!m_bGotOne)
			{
				IntPtr pBuffer;
				m_bGotOne = true;
				pSample.GetPointer(out pBuffer);
				if (pSample.GetSize() > (m_stride*m_videoHeight))
					throw new Exception("Buffer is wrong size");
				_bmap = new Bitmap(m_videoWidth, m_videoHeight, m_stride, PixelFormat.Format24bppRgb, pBuffer);
				m_bGotOne = false;
			}
			Marshal.ReleaseComObject(pSample); 
			return 0;
		}
		#endregion

		#region ISampleGrabberCB.BufferCB
		/// <summary>
		/// Runs on the streaming thread for every frame. A frame is processed only while an acquire
		/// is pending and no other callback is busy; otherwise m_Dropped is incremented. Each
		/// processed frame replaces _bmap, and the first one after _bmap_acquire was cleared
		/// becomes the acquisition copy.
		/// </summary>
		int ISampleGrabberCB.BufferCB(double SampleTime, IntPtr pBuffer, int BufferLen)
		{
			if (!m_bGotOne && bAcquire) {
				m_bGotOne = true;
				try {

				// see what we got
				if (BufferLen > 0) {

					// if called by the still pin, the "sample" is an acquired
					// JPEG which we can pass the Tiff encoder with no changes.
					if (m_imageType == MediaSubType.MJPG) {
						// Keeps the exact JPEG bytes for AcquireJPEG; the decoded Bitmap is needed
						// only to build _bmap_acquire for TIFF.
						acquired_jpg = new byte[BufferLen];
						Marshal.Copy(pBuffer, acquired_jpg, 0, BufferLen);

						// create an image to initialize the encoder
						MemoryStream s = new MemoryStream(acquired_jpg);
						// GDI+ reads from the stream while the Bitmap is in use, so the stream is
						// left open.
						_bmap = new Bitmap(s);

						// initialize acquisition image
						if (_bmap_acquire == null)
							_bmap_acquire = new Bitmap(_bmap);
					}
					// convert YUY2 format to RGB24
					else if (m_imageType == MediaSubType.YUY2) {
						// YUY2 packs two pixels into 4 bytes (Y0 U Y1 V): 2 bytes per pixel in, 3
						// out, so 640x480 gives 614,400 in and 921,600 out. The still size is used
						// because YUY2 arrives only through the still pin.
						int iSizeOut = m_imageHeight * m_imageWidth * 3;
						byte[] imageOut = new byte[iSizeOut];
						int iSizeIn = m_imageHeight * m_imageWidth * 2;
						byte[] imageIn = new byte[iSizeIn];

						Marshal.Copy(pBuffer, imageIn, 0, (m_imageHeight * m_imageWidth * 2));
						int jj, ii=0;
						int valV, valY0, valU, valY1;
						int c;
						for(jj=0; jj<imageIn.Length; jj+=4)	{
							valY0 = imageIn[jj];
							valU = imageIn[jj+1];
							valY1 = imageIn[jj+2];
							valV = imageIn[jj+3];

							// BT.601 integer conversion: c, d and e are Y-16, U-128 and V-128,
							// with coefficients scaled by 256 and +128 for rounding before the
							// shift. Bytes are written B, G, R, the order Format24bppRgb stores.
							// Example: Y=235 and U=V=128 give c=219, and (298*219+128)>>8 = 255 in
							// all three channels, so the pixel is white.
							c = valY0 - 16;
							int d = valU - 128;
							int e = valV - 128;

							imageOut[ii++] = clip255((298 * c + 516 * d + 128) >> 8);
							imageOut[ii++] = clip255((298 * c - 100 * d - 208 * e + 128) >> 8);
							imageOut[ii++] = clip255((298 * c + 409 * e + 128) >> 8);
							// Both pixels of the pair share U and V; only the luma changes.
							c = valY1 - 16;

							imageOut[ii++] = clip255((298 * c + 516 * d + 128) >> 8);
							imageOut[ii++] = clip255((298 * c - 100 * d - 208 * e + 128) >> 8);
							imageOut[ii++] = clip255((298 * c + 409 * e + 128) >> 8);
						}

						// _bmap wraps this memory directly, so _bmap_acquire is copied out before
						// the memory is freed below.
						IntPtr iPtr = Marshal.AllocHGlobal(iSizeOut);
						Marshal.Copy(imageOut, 0, iPtr, imageOut.Length);
						_bmap = new Bitmap(m_imageWidth, m_imageHeight, (m_imageWidth*3), PixelFormat.Format24bppRgb, iPtr);

						// initialize YUY2-specific image
						if (_bmap_acquire == null)
							_bmap_acquire = new Bitmap(_bmap);

						Marshal.FreeHGlobal(iPtr);
					}
					// assume RGB24
					else if (BufferLen == (m_stride*m_videoHeight)) {

						// create image
						_bmap = new Bitmap(m_videoWidth, m_videoHeight, m_stride, PixelFormat.Format24bppRgb, pBuffer);
						// DirectShow RGB frames are stored bottom-up, and Rotate180FlipX is a
						// vertical flip, putting the top row first.
						massageBmap(_bmap);

						// initialize acquisition image
						if (_bmap_acquire == null)
							_bmap_acquire = new Bitmap(_bmap);
					}
					else
						throw new Exception("Buffer is wrong size");
				}
				} finally {
					// tell the Picture window to refresh and allow it to touch data
					// before we re-enter the callback
					m_bGotOne = false;
				}
				// Set outside the try, so a conversion exception leaves waiters to time out.
				if (BufferLen > 0)
					m_PictureReady.Set();
			}
			else
				m_Dropped++;
			return 0;
		}
		private byte clip255(int val)
		{
			// Clamps conversion results into the 0..255 byte range.
			if (val < 0) return 0;
			if (val > 255) return 255;
			return ((byte)val);
		}
		#endregion

		/// <summary>
		/// final massage of RGB-based image required by GDI+
		/// </summary>
		private void massageBmap(Bitmap bmp)
		{
			// Reflect and set right side up, ready to use GDI+
			bmp.RotateFlip(RotateFlipType.Rotate180FlipX);
		}

		/// <summary>
		/// close camera interfaces
		/// </summary>
		private void CloseInterfaces()
		{
			// Stop errors are ignored, and m_bRunning is cleared only if a media control existed.
			// The graph and media-control fields are released separately because they are two
			// references to one graph object.
			try {
				if (m_mediaCtrl != null)
				{
					m_mediaCtrl.Stop();
					m_bRunning=false;
				}
			}
			catch (Exception) {}
			if (m_FilterGraph != null)
			{
				Marshal.ReleaseComObject(m_FilterGraph); m_FilterGraph = null;
			}
			if (m_VidControl != null)
			{
				Marshal.ReleaseComObject(m_VidControl); m_VidControl = null;
			}
			if (m_pinStill != null)
			{
				Marshal.ReleaseComObject(m_pinStill); m_pinStill = null;
			}
			if (m_mediaCtrl != null) {
				Marshal.ReleaseComObject(m_mediaCtrl); m_mediaCtrl = null;
			}			
		}

		/// <summary>
		/// if not initialized, discover video input devices
		/// </summary>
		private void verifyCamCount()
		{
			// Enumerates once and caches the result. Kept names are compacted so that entry i
			// refers to capture device _sDeviceIndices[i]; for example, devices A, X, B with X
			// excluded give names [A, B], indices [0, 2] and a count of 2.
			if (_nDevices < 0) {
				DsDevice[] capDevices;
				capDevices = DsDevice.GetDevicesOfCat( FilterCategory.VideoInputDevice );
				if (capDevices.Length > 0) {

					_nDevices = capDevices.Length;
					_sDeviceNames = new string[_nDevices];
					_sDeviceIndices = new int[_nDevices];

					// filter out MediaLooks
					int i = 0;
					for (int j=0; j<_nDevices; j++) {
						// One device is excluded by an exact name match.
						if (capDevices[j].Name != "MediaLooks MultiGraph Video") {
							_sDeviceNames[i] = capDevices[j].Name;
							_sDeviceIndices[i] = j;
							i++;
						}
					}
					_nDevices = i;
				}
			}
		}
	}
}
