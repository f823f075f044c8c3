/*
 * Lets a Windows Forms application use a COM scanning control: it holds the control's dispatch
 * interface and forwards each property get or set and each method call straight to it. AxHost
 * drives the setup. Once the COM object exists, AttachInterfaces fills the interface field,
 * CreateSink connects an event sink, and DetachSink disconnects it at teardown. Every member that
 * touches the interface first checks it for null and throws InvalidActiveXStateException, naming
 * the member and whether it was a get, set or method call. So nothing can be read or changed
 * before the control is created. The internal RaiseOn helpers at the end fire the public events.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Windows.Forms;

namespace AxTWAININTERFACELib
{
	/// <summary>
	/// Wraps the TWAIN scanning ActiveX control as a managed Windows Forms control.
	/// </summary>
	[
	DefaultEvent("ScanPercentDone"),
	DesignTimeVisible(true),
	System.Windows.Forms.AxHost.ClsidAttribute("{5dd3cae3-fb6a-11cf-9c96-444553540000}")
	]
	public class AxTWAINInterface : AxHost
	{
		/// <summary>
		/// Null until AttachInterfaces casts the created object successfully; each forwarding
		/// member tests it before use. If that cast fails the field stays null, so every later call
		/// throws InvalidActiveXStateException rather than a NullReferenceException.
		/// </summary>
		private TWAININTERFACELib._DTWAINInterface ocx;
		/// <summary>
		/// Built in CreateSink around this control and registered on the control's connection
		/// point; held in a field next to the cookie that represents that registration.
		/// </summary>
		private AxTWAINInterfaceEventMulticaster eventMulticaster;
		/// <summary>
		/// Handle for the connection made in CreateSink, used by DetachSink to disconnect. It
		/// remains null when CreateSink threw or never ran.
		/// </summary>
		private AxHost.ConnectionPointCookie cookie;

		// standard event declarations from _DTWAINInterfaceEvents Interface
		public event _DTWAINInterfaceEvents_ScanPercentDoneEventHandler		ScanPercentDone;
		/// <summary>
		/// EventHandler events carry only the EventArgs passed to the matching RaiseOn helper, with
		/// no data of their own.
		/// </summary>
		public event System.EventHandler					ScanDone;
		public event System.EventHandler					ScanCanceled;
		public event System.EventHandler					ScanFailed;
		public event System.EventHandler					InitializationDone;
		/// <summary>
		/// ScanPercentDone, ScannedPicture and ScannerButtonPressed are the three events with their
		/// own delegate types; their handlers receive a typed argument object instead of plain
		/// EventArgs.
		/// </summary>
		public event _DTWAINInterfaceEvents_ScannedPictureEventHandler		ScannedPicture;
		public event System.EventHandler					TransferReady;
		public event _DTWAINInterfaceEvents_ScannerButtonPressedEventHandler	ScannerButtonPressed;
		public event System.EventHandler					ScanStarted;

		//
		//function delegates
		//
		public virtual void AboutBox()
		{
			// AboutBox is also the delegate registered in the constructor, so the designer's About
			// command passes through this same check and throws if the COM object has not been
			// created yet.
			if(ocx == null)
				throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.AboutBox();
		}

		/// <summary>
		/// Passes the class identifier, the same one as in the Clsid attribute, to AxHost; the COM
		/// object is created later by AxHost, not in this constructor, which is why ocx starts out
		/// null.
		/// </summary>
		public AxTWAINInterface() : base("5dd3cae3-fb6a-11cf-9c96-444553540000")
		{
			// Registers AboutBox with AxHost so a design-time host can offer an About command that
			// calls it.
			SetAboutBoxDelegate(new System.Windows.Forms.AxHost.AboutBoxDelegate(AboutBox));
		}

		// property FileName
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(1)]
		public virtual System.String FileName
		{
			// Hidden from designer serialization, like all properties here, so a value chosen at
			// design time is not written into generated code and has to be assigned at run time
			// once the control exists.
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("FileName", AxHost.ActiveXInvokeKind.PropertyGet);
				// No caching: each read is a fresh call into the control, so two reads can differ
				// if the control changed the value in between.
				return ocx.FileName;
			}
			set
			{
				// The value is forwarded as given; any null, empty or format check is left to the
				// control.
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("FileName", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.FileName = value;
			}
		}

		// property Resolution
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(2)]
		public virtual System.Int16 Resolution
		{
			// Int16 limits the value to -32768..32767; a caller casting a larger int must mind
			// wrapping, e.g. (short)40000 in an unchecked context becomes 40000 - 65536 = -25536.
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Resolution", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Resolution;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Resolution", AxHost.ActiveXInvokeKind.PropertySet);
				// The write takes effect in the control at once; nothing here defers it until a
				// scan starts.
				ocx.Resolution = value;
			}
		}

		// property SourceCount
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(7)]
		public virtual System.Int16 SourceCount
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("SourceCount", AxHost.ActiveXInvokeKind.PropertyGet);
				// Forwarded unchanged; this wrapper does not tie the count to the indexes accepted
				// by get_Sources or Sources2, so any bounds rule lives in the control.
				return ocx.SourceCount;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("SourceCount", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.SourceCount = value;
			}
		}

		// property SelectedSource
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(8)]
		public virtual System.Int16 SelectedSource
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("SelectedSource", AxHost.ActiveXInvokeKind.PropertyGet);
				// Same Int16 type as SourceCount and the get_Sources index; the wrapper converts
				// nothing between them.
				return ocx.SelectedSource;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("SelectedSource", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.SelectedSource = value;
			}
		}

		// property PreserveForegroundWindow
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(3)]
		public virtual System.Boolean PreserveForegroundWindow
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("PreserveForegroundWindow", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.PreserveForegroundWindow;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("PreserveForegroundWindow", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.PreserveForegroundWindow = value;
			}
		}

		// property Contrast
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(4)]
		public virtual System.Int16 Contrast
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Contrast", AxHost.ActiveXInvokeKind.PropertyGet);
				// Raw Int16 forwarded both ways; no range is applied here, so valid limits are
				// whatever the control enforces.
				return ocx.Contrast;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Contrast", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Contrast = value;
			}
		}

		// property Brightness
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(5)]
		public virtual System.Int16 Brightness
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Brightness", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Brightness;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Brightness", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Brightness = value;
			}
		}

		// property PixelType
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(9)]
		public virtual TWAININTERFACELib.enumPixelType PixelType
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("PixelType", AxHost.ActiveXInvokeKind.PropertyGet);
				// Typed as the control's own enum, yet a C# caller can still cast any integer to
				// it; an undefined value is not rejected by this wrapper.
				return ocx.PixelType;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("PixelType", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.PixelType = value;
			}
		}

		// property ScannerReady
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(10)]
		public virtual System.Boolean ScannerReady
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("ScannerReady", AxHost.ActiveXInvokeKind.PropertyGet);
				// Writable like every property here; the wrapper makes no distinction between
				// status-like values and settings.
				return ocx.ScannerReady;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("ScannerReady", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.ScannerReady = value;
			}
		}

		// property Rotation
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(11)]
		public virtual System.Int16 Rotation
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Rotation", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Rotation;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Rotation", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Rotation = value;
			}
		}

		// property HoldScanner
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(6)]
		public virtual System.Boolean HoldScanner
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("HoldScanner", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.HoldScanner;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("HoldScanner", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.HoldScanner = value;
			}
		}

		// property AutoBrightness
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(18)]
		public virtual System.Boolean AutoBrightness
		{
			// Independent of Brightness here; setting this does not clear, lock or ignore the
			// Brightness property in the wrapper.
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("AutoBrightness", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.AutoBrightness;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("AutoBrightness", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.AutoBrightness = value;
			}
		}

		// property BestBinary
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(19)]
		public virtual System.Boolean BestBinary
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("BestBinary", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.BestBinary;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("BestBinary", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.BestBinary = value;
			}
		}

		// property SCLAvailable
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(20)]
		public virtual System.Boolean SCLAvailable
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("SCLAvailable", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SCLAvailable;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("SCLAvailable", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.SCLAvailable = value;
			}
		}

		// property SCLPreferred
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(21)]
		public virtual System.Boolean SCLPreferred
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("SCLPreferred", AxHost.ActiveXInvokeKind.PropertyGet);
				// Not checked against SCLAvailable; the two flags are forwarded separately and the
				// control decides how they combine.
				return ocx.SCLPreferred;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("SCLPreferred", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.SCLPreferred = value;
			}
		}

		// property Scanning
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(22)]
		public virtual System.Boolean Scanning
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Scanning", AxHost.ActiveXInvokeKind.PropertyGet);
				// Read live from the control on each call, so polling it gives the control's state
				// at that moment.
				return ocx.Scanning;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Scanning", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Scanning = value;
			}
		}

		// property ADFReady
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(23)]
		public virtual System.Boolean ADFReady
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("ADFReady", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.ADFReady;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("ADFReady", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.ADFReady = value;
			}
		}

		// property LeftMargin
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(24)]
		public virtual System.Double LeftMargin
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("LeftMargin", AxHost.ActiveXInvokeKind.PropertyGet);
				// The four margins and the physical width and height are Double, unlike the Int16
				// settings; their unit is the control's, and no conversion happens here.
				return ocx.LeftMargin;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("LeftMargin", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.LeftMargin = value;
			}
		}

		// property TopMargin
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(25)]
		public virtual System.Double TopMargin
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("TopMargin", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.TopMargin;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("TopMargin", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.TopMargin = value;
			}
		}

		// property RightMargin
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(26)]
		public virtual System.Double RightMargin
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("RightMargin", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.RightMargin;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("RightMargin", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.RightMargin = value;
			}
		}

		// property BottomMargin
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(27)]
		public virtual System.Double BottomMargin
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("BottomMargin", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.BottomMargin;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("BottomMargin", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.BottomMargin = value;
			}
		}

		// property PhysicalWidth
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(28)]
		public virtual System.Double PhysicalWidth
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("PhysicalWidth", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.PhysicalWidth;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("PhysicalWidth", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.PhysicalWidth = value;
			}
		}

		// property PhysicalHeight
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(29)]
		public virtual System.Double PhysicalHeight
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("PhysicalHeight", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.PhysicalHeight;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("PhysicalHeight", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.PhysicalHeight = value;
			}
		}

		// property DuplexSupported
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(34)]
		public virtual System.Boolean DuplexSupported
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("DuplexSupported", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.DuplexSupported;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("DuplexSupported", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.DuplexSupported = value;
			}
		}

		// property EnableDuplex
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(35)]
		public virtual System.Boolean EnableDuplex
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("EnableDuplex", AxHost.ActiveXInvokeKind.PropertyGet);
				// Not checked against DuplexSupported; the wrapper lets this be set true even when
				// that flag reads false, leaving the outcome to the control.
				return ocx.EnableDuplex;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("EnableDuplex", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.EnableDuplex = value;
			}
		}

		// property FilterIgnoredScanners
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(37)]
		public virtual System.Boolean FilterIgnoredScanners
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("FilterIgnoredScanners", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.FilterIgnoredScanners;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("FilterIgnoredScanners", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.FilterIgnoredScanners = value;
			}
		}

		// property ADFDetectsPaper
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(38)]
		public virtual System.Boolean ADFDetectsPaper
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("ADFDetectsPaper", AxHost.ActiveXInvokeKind.PropertyGet);
				// Read separately from ADFReady; the wrapper combines neither flag with the other.
				return ocx.ADFDetectsPaper;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("ADFDetectsPaper", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.ADFDetectsPaper = value;
			}
		}

		// property Camera
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(40)]
		public virtual System.Boolean Camera
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Camera", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Camera;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("Camera", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Camera = value;
			}
		}

		// property ConstantResolution
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(41)]
		public virtual System.Int16 ConstantResolution
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("ConstantResolution", AxHost.ActiveXInvokeKind.PropertyGet);
				// A separate Int16 from Resolution; the wrapper keeps no link between the two
				// values.
				return ocx.ConstantResolution;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("ConstantResolution", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.ConstantResolution = value;
			}
		}

		// property SupportsBinary
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(42)]
		public virtual System.Boolean SupportsBinary
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("SupportsBinary", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SupportsBinary;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("SupportsBinary", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.SupportsBinary = value;
			}
		}

		// property SupportsGray
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(43)]
		public virtual System.Boolean SupportsGray
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("SupportsGray", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SupportsGray;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("SupportsGray", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.SupportsGray = value;
			}
		}

		// property SupportsColor
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(44)]
		public virtual System.Boolean SupportsColor
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("SupportsColor", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SupportsColor;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("SupportsColor", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.SupportsColor = value;
			}
		}

		// property SupportsMargins
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(45)]
		public virtual System.Boolean SupportsMargins
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("SupportsMargins", AxHost.ActiveXInvokeKind.PropertyGet);
				// The margin properties forward whether or not this reports true; the wrapper does
				// not consult it.
				return ocx.SupportsMargins;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("SupportsMargins", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.SupportsMargins = value;
			}
		}

		// property TryElraTor
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(46)]
		public virtual System.Boolean TryElraTor
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("TryElraTor", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.TryElraTor;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("TryElraTor", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.TryElraTor = value;
			}
		}

		// property LightSource
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispIdAttribute(47)]
		public virtual System.Int16 LightSource
		{
			get
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("LightSource", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.LightSource;
			}
			set
			{
				if(ocx == null)
					throw new AxHost.InvalidActiveXStateException("LightSource", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.LightSource = value;
			}
		}

		// method Acquire
		public virtual void Acquire()
		{
			// Returns nothing, so the outcome can only be seen through the control's properties or
			// the events it raises afterwards.
			if(ocx == null)
				throw new AxHost.InvalidActiveXStateException("Acquire", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.Acquire();
		}

		// method StopScan
		public virtual void StopScan()
		{
			if(ocx == null)
				throw new AxHost.InvalidActiveXStateException("StopScan", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.StopScan();
		}

		// method get_Sources
		public virtual System.String get_Sources(System.Int16 index)
		{
			if(ocx == null)
				throw new AxHost.InvalidActiveXStateException("get_Sources", AxHost.ActiveXInvokeKind.MethodInvoke);
			// Shares the get_ getter naming seen on get_Sources2 below; the Int16 index is passed
			// unchanged, with no bounds check against SourceCount here.
			return ocx.get_Sources(index);
		}

		// method GenerateTempFileName
		public virtual void GenerateTempFileName()
		{
			if(ocx == null)
				throw new AxHost.InvalidActiveXStateException("GenerateTempFileName", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.GenerateTempFileName();
		}

		// method SetImageFilter
		public virtual void SetImageFilter(object filter)
		{
			if(ocx == null)
				throw new AxHost.InvalidActiveXStateException("SetImageFilter", AxHost.ActiveXInvokeKind.MethodInvoke);
			// Declared as object, so the argument is marshaled to the control as a COM VARIANT;
			// its type is not checked here, and GetImageFilter returns whatever the control hands
			// back.
			ocx.SetImageFilter(filter);
		}

		// method ClearImageFilter
		public virtual void ClearImageFilter()
		{
			if(ocx == null)
				throw new AxHost.InvalidActiveXStateException("ClearImageFilter", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.ClearImageFilter();
		}

		// method GetOverrideValue
		public virtual System.Int32 GetOverrideValue(System.String scanner, System.String key, System.Int32 defaultValue)
		{
			if(ocx == null)
				throw new AxHost.InvalidActiveXStateException("GetOverrideValue", AxHost.ActiveXInvokeKind.MethodInvoke);
			// defaultValue is handed to the control along with scanner and key; whether it comes
			// back when no value exists for that pair is decided by the control, not by this
			// wrapper.
			return ocx.GetOverrideValue(scanner, key, defaultValue);
		}

		// method SetOverrideValue
		public virtual void SetOverrideValue(System.String scanner, System.String key, System.Int32 value)
		{
			if(ocx == null)
				throw new AxHost.InvalidActiveXStateException("SetOverrideValue", AxHost.ActiveXInvokeKind.MethodInvoke);
			// Takes the same scanner and key strings as GetOverrideValue; neither is checked for
			// null or empty before forwarding.
			ocx.SetOverrideValue(scanner, key, value);
		}

		// method GetImageFilter
		public virtual object GetImageFilter()
		{
			if(ocx == null)
				throw new AxHost.InvalidActiveXStateException("GetImageFilter", AxHost.ActiveXInvokeKind.MethodInvoke);
			return ocx.GetImageFilter();
		}

		// method DropScan
		public virtual void DropScan()
		{
			if(ocx == null)
				throw new AxHost.InvalidActiveXStateException("DropScan", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.DropScan();
		}

		// indexed property Sources2 (its getter is get_Sources2), read by callers as Sources2(i)
		[System.Runtime.CompilerServices.IndexerName("Sources2")]
		public virtual System.String this[System.Int16 index]
		{ get {
			// IndexerName makes other .NET languages see this as a property named Sources2, while
			// C# callers write control[i]. Unlike the other properties, the exception names
			// get_Sources2 as a MethodInvoke, matching the COM getter.
			if(ocx == null)
				throw new AxHost.InvalidActiveXStateException("get_Sources2", AxHost.ActiveXInvokeKind.MethodInvoke);
			// The index goes through unchanged; no bounds check is made here.
			return ocx.get_Sources2(index);
		} }

		// method UseAsObject
		public virtual void UseAsObject()
		{
			if(ocx == null)
				throw new AxHost.InvalidActiveXStateException("UseAsObject", AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.UseAsObject();
		}

		/// <summary>
		/// AxHost calls this to connect events after the COM object exists. It reads ocx, so it
		/// depends on AttachInterfaces having run first. The multicaster is handed this control,
		/// and ConnectionPointCookie registers it for the control's event interface.
		/// </summary>
		protected override void CreateSink()
		{
			// Create and hook-up the DataSource for connection point events.
			try
			{
				eventMulticaster = new AxTWAINInterfaceEventMulticaster(this);
				// If this throws, for example because ocx is null or the object offers no such
				// connection point, the catch below drops the exception and leaves cookie null.
				// Property and method calls still work, but the events stay silent.
				cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(TWAININTERFACELib._DTWAINInterfaceEvents));
			}
			catch (Exception )
			{
			}
		}
		/// <summary>
		/// AxHost calls this when it tears down the event connection; Disconnect unregisters the
		/// sink from the control's connection point.
		/// </summary>
		protected override void DetachSink()
		{
			// Detach the event sink.
			try
			{
				// When CreateSink failed, cookie is null and this call throws; the catch discards
				// it, so teardown carries on either way.
				cookie.Disconnect();
			}
			catch (Exception )
			{
			}
		}
		/// <summary>
		/// AxHost calls this after creating the COM object; this cast is the only place ocx is
		/// assigned, so every forwarding member depends on it succeeding.
		/// </summary>
		protected override void AttachInterfaces()
		{
			// Attach to the control's dispatch interface.
			try
			{
				// If the object does not implement the interface, the cast exception is swallowed
				// and ocx stays null, so later member calls throw InvalidActiveXStateException
				// instead.
				ocx = (TWAININTERFACELib._DTWAINInterface)GetOcx();
			}
			catch (Exception )
			{
			}
		}

		//
		//supporting trigger functions
		//
		internal void RaiseOnScanPercentDone(object sender, _DTWAINInterfaceEvents_ScanPercentDoneEvent e)
		{ if (ScanPercentDone != null)  ScanPercentDone(sender, e);}
		/// <summary>
		/// Each helper invokes its event only when handlers are attached; with none, the call does
		/// nothing. The sender and arguments are forwarded as received, not replaced with this
		/// control.
		/// </summary>
		internal void RaiseOnScanStarted(object sender, System.EventArgs e)
		{ if (ScanStarted != null)  ScanStarted(sender, e);}
		/// <summary>
		/// Handlers run synchronously on the caller's thread; an exception from a handler
		/// propagates back to the caller, since there is no catch here.
		/// </summary>
		internal void RaiseOnScanDone(object sender, System.EventArgs e)
		{ if (ScanDone != null)  ScanDone(sender, e);}
		internal void RaiseOnScanCanceled(object sender, System.EventArgs e)
		{ if (ScanCanceled != null)  ScanCanceled(sender, e);}
		internal void RaiseOnScanFailed(object sender, System.EventArgs e)
		{ if (ScanFailed != null)  ScanFailed(sender, e);}
		internal void RaiseOnInitializationDone(object sender, System.EventArgs e)
		{ if (InitializationDone != null)  InitializationDone(sender, e);}
		/// <summary>
		/// The typed argument object is passed through as is, so every handler receives the same
		/// instance the caller built.
		/// </summary>
		internal void RaiseOnScannedPicture(object sender, _DTWAINInterfaceEvents_ScannedPictureEvent e)
		{ if (ScannedPicture != null)  ScannedPicture(sender, e);}
		internal void RaiseOnTransferReady(object sender, System.EventArgs e)
		{ if (TransferReady != null)  TransferReady(sender, e);}
		/// <summary>
		/// Follows the same pattern as the other helpers: check for subscribers, then invoke with
		/// the given sender and typed arguments.
		/// </summary>
		internal void RaiseOnScannerButtonPressed(object sender, _DTWAINInterfaceEvents_ScannerButtonPressedEvent e)
		{ if (ScannerButtonPressed != null)  ScannerButtonPressed(sender, e);}
	}
}
