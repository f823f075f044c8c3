namespace TWAININTERFACELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The properties of the scanner control's dispatch interface, with the DispIds its wrapper
    /// forwards them by, and the indexed Sources property (DispId 17, the gap between the methods).
    /// </summary>
    public partial interface _DTWAINInterface
    {
        [DispId(1)]
        string FileName { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(2)]
        short Resolution { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] set; }
        
        [DispId(7)]
        short SourceCount { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] set; }
        
        [DispId(8)]
        short SelectedSource { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(8)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(8)] set; }
        
        [DispId(3)]
        bool PreserveForegroundWindow { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(3)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(3)] set; }
        
        [DispId(4)]
        short Contrast { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] set; }
        
        [DispId(5)]
        short Brightness { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(5)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(5)] set; }
        
        [DispId(9)]
        TWAININTERFACELib.enumPixelType PixelType { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(9)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(9)] set; }
        
        [DispId(10)]
        bool ScannerReady { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(10)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(10)] set; }
        
        [DispId(11)]
        short Rotation { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(11)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(11)] set; }
        
        [DispId(6)]
        bool HoldScanner { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(6)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(6)] set; }
        
        [DispId(18)]
        bool AutoBrightness { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(18)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(18)] set; }
        
        [DispId(19)]
        bool BestBinary { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(19)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(19)] set; }
        
        [DispId(20)]
        bool SCLAvailable { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(20)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(20)] set; }
        
        [DispId(21)]
        bool SCLPreferred { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(21)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(21)] set; }
        
        [DispId(22)]
        bool Scanning { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(22)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(22)] set; }
        
        [DispId(23)]
        bool ADFReady { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(23)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(23)] set; }
        
        [DispId(24)]
        double LeftMargin { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(24)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(24)] set; }
        
        [DispId(25)]
        double TopMargin { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(25)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(25)] set; }
        
        [DispId(26)]
        double RightMargin { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(26)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(26)] set; }
        
        [DispId(27)]
        double BottomMargin { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(27)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(27)] set; }
        
        [DispId(28)]
        double PhysicalWidth { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(28)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(28)] set; }
        
        [DispId(29)]
        double PhysicalHeight { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(29)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(29)] set; }
        
        [DispId(34)]
        bool DuplexSupported { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(34)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(34)] set; }
        
        [DispId(35)]
        bool EnableDuplex { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(35)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(35)] set; }
        
        [DispId(37)]
        bool FilterIgnoredScanners { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(37)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(37)] set; }
        
        [DispId(38)]
        bool ADFDetectsPaper { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(38)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(38)] set; }
        
        [DispId(40)]
        bool Camera { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(40)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(40)] set; }
        
        [DispId(41)]
        short ConstantResolution { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(41)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(41)] set; }
        
        [DispId(42)]
        bool SupportsBinary { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(42)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(42)] set; }
        
        [DispId(43)]
        bool SupportsGray { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(43)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(43)] set; }
        
        [DispId(44)]
        bool SupportsColor { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(44)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(44)] set; }
        
        [DispId(45)]
        bool SupportsMargins { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(45)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(45)] set; }
        
        [DispId(46)]
        bool TryElraTor { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(46)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(46)] set; }
        
        [DispId(47)]
        short LightSource { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(47)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(47)] set; }
        
        [DispId(17), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_Sources(short index);
    }

    public partial class TWAINInterfaceClass
    {
        [DispId(1)]
        public virtual extern string FileName { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(2)]
        public virtual extern short Resolution { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] set; }
        
        [DispId(7)]
        public virtual extern short SourceCount { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] set; }
        
        [DispId(8)]
        public virtual extern short SelectedSource { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(8)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(8)] set; }
        
        [DispId(3)]
        public virtual extern bool PreserveForegroundWindow { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(3)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(3)] set; }
        
        [DispId(4)]
        public virtual extern short Contrast { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] set; }
        
        [DispId(5)]
        public virtual extern short Brightness { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(5)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(5)] set; }
        
        [DispId(9)]
        public virtual extern TWAININTERFACELib.enumPixelType PixelType { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(9)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(9)] set; }
        
        [DispId(10)]
        public virtual extern bool ScannerReady { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(10)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(10)] set; }
        
        [DispId(11)]
        public virtual extern short Rotation { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(11)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(11)] set; }
        
        [DispId(6)]
        public virtual extern bool HoldScanner { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(6)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(6)] set; }
        
        [DispId(18)]
        public virtual extern bool AutoBrightness { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(18)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(18)] set; }
        
        [DispId(19)]
        public virtual extern bool BestBinary { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(19)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(19)] set; }
        
        [DispId(20)]
        public virtual extern bool SCLAvailable { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(20)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(20)] set; }
        
        [DispId(21)]
        public virtual extern bool SCLPreferred { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(21)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(21)] set; }
        
        [DispId(22)]
        public virtual extern bool Scanning { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(22)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(22)] set; }
        
        [DispId(23)]
        public virtual extern bool ADFReady { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(23)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(23)] set; }
        
        [DispId(24)]
        public virtual extern double LeftMargin { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(24)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(24)] set; }
        
        [DispId(25)]
        public virtual extern double TopMargin { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(25)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(25)] set; }
        
        [DispId(26)]
        public virtual extern double RightMargin { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(26)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(26)] set; }
        
        [DispId(27)]
        public virtual extern double BottomMargin { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(27)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(27)] set; }
        
        [DispId(28)]
        public virtual extern double PhysicalWidth { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(28)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(28)] set; }
        
        [DispId(29)]
        public virtual extern double PhysicalHeight { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(29)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(29)] set; }
        
        [DispId(34)]
        public virtual extern bool DuplexSupported { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(34)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(34)] set; }
        
        [DispId(35)]
        public virtual extern bool EnableDuplex { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(35)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(35)] set; }
        
        [DispId(37)]
        public virtual extern bool FilterIgnoredScanners { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(37)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(37)] set; }
        
        [DispId(38)]
        public virtual extern bool ADFDetectsPaper { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(38)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(38)] set; }
        
        [DispId(40)]
        public virtual extern bool Camera { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(40)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(40)] set; }
        
        [DispId(41)]
        public virtual extern short ConstantResolution { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(41)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(41)] set; }
        
        [DispId(42)]
        public virtual extern bool SupportsBinary { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(42)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(42)] set; }
        
        [DispId(43)]
        public virtual extern bool SupportsGray { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(43)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(43)] set; }
        
        [DispId(44)]
        public virtual extern bool SupportsColor { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(44)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(44)] set; }
        
        [DispId(45)]
        public virtual extern bool SupportsMargins { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(45)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(45)] set; }
        
        [DispId(46)]
        public virtual extern bool TryElraTor { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(46)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(46)] set; }
        
        [DispId(47)]
        public virtual extern short LightSource { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(47)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(47)] set; }
        
        [DispId(17), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_Sources(short index);

        public virtual extern event _DTWAINInterfaceEvents_ScanPercentDoneEventHandler ScanPercentDone;
        public virtual extern event _DTWAINInterfaceEvents_ScanStartedEventHandler ScanStarted;
        public virtual extern event _DTWAINInterfaceEvents_ScanDoneEventHandler ScanDone;
        public virtual extern event _DTWAINInterfaceEvents_ScanCanceledEventHandler ScanCanceled;
        public virtual extern event _DTWAINInterfaceEvents_ScanFailedEventHandler ScanFailed;
        public virtual extern event _DTWAINInterfaceEvents_InitializationDoneEventHandler InitializationDone;
        public virtual extern event _DTWAINInterfaceEvents_ScannedPictureEventHandler ScannedPicture;
        public virtual extern event _DTWAINInterfaceEvents_TransferReadyEventHandler TransferReady;
        public virtual extern event _DTWAINInterfaceEvents_ScannerButtonPressedEventHandler ScannerButtonPressed;
    }

    /// <summary>
    /// Coclass interface of the scanner control: the dispatch interface plus its events.
    /// </summary>
    [ComImport, Guid("5DD3CAE1-FB6A-11CF-9C96-444553540000"), CoClass(typeof(TWAINInterfaceClass))]
    public interface TWAINInterface : _DTWAINInterface, _DTWAINInterfaceEvents_Event
    {
    }

    /// <summary>
    /// Coclass interface of the Still-Image launch helper.
    /// </summary>
    [ComImport, Guid("0A1174BB-8BD9-4AEE-84D0-B05E041E887D"), CoClass(typeof(STIInterfaceClass))]
    public interface STIInterface : ISTIInterface
    {
    }

    [ComEventInterface(typeof(_DTWAINInterfaceEvents), typeof(_DTWAINInterfaceEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DTWAINInterfaceEvents_Event
    {
        event _DTWAINInterfaceEvents_ScanPercentDoneEventHandler ScanPercentDone;
        event _DTWAINInterfaceEvents_ScanStartedEventHandler ScanStarted;
        event _DTWAINInterfaceEvents_ScanDoneEventHandler ScanDone;
        event _DTWAINInterfaceEvents_ScanCanceledEventHandler ScanCanceled;
        event _DTWAINInterfaceEvents_ScanFailedEventHandler ScanFailed;
        event _DTWAINInterfaceEvents_InitializationDoneEventHandler InitializationDone;
        event _DTWAINInterfaceEvents_ScannedPictureEventHandler ScannedPicture;
        event _DTWAINInterfaceEvents_TransferReadyEventHandler TransferReady;
        event _DTWAINInterfaceEvents_ScannerButtonPressedEventHandler ScannerButtonPressed;
    }

    /// <summary>
    /// Finalize of the event provider (tlbimp's Finalize override, which C# spells as a
    /// destructor): unadvise every sink still connected and release the connection point.
    /// </summary>
    internal sealed partial class _DTWAINInterfaceEvents_EventProvider
    {
        ~_DTWAINInterfaceEvents_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_DTWAINInterfaceEvents_SinkHelper eventSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
