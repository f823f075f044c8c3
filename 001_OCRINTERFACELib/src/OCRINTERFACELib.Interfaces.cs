namespace OCRINTERFACELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// The properties of the OCR control, with the DispIds its wrapper forwards them by.
    /// </summary>
    public partial interface _DOCRInterface
    {
        [DispId(1)]
        bool AutoInit { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] set; }
        
        [DispId(2)]
        string UserDictionary { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(3)]
        int Error { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(3)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(3)] set; }
        
        [DispId(4)]
        string ErrorText { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(5)]
        string IllegibleCharacter { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(5)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(5)] [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(6)]
        bool OpenSession { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(6)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(6)] set; }
        
        [DispId(7)]
        object Pages { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] [param: MarshalAs(UnmanagedType.Struct)] set; }
        
        [DispId(8)]
        int RTKError { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(8)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(8)] set; }
        
        [DispId(12)]
        OCRINTERFACELib.enumLanguage Language { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(12)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(12)] set; }
        
        [DispId(13)]
        bool OCREngineFound { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(13)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(13)] set; }
        
        [DispId(15)]
        int OCRError { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(15)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(15)] set; }
        
        [DispId(16)]
        object Engines { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(16)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(16)] [param: MarshalAs(UnmanagedType.Struct)] set; }
        
        [DispId(17)]
        object Languages { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(17)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(17)] [param: MarshalAs(UnmanagedType.Struct)] set; }
        
        [DispId(20)]
        int RecognitionSpeed { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(20)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(20)] set; }
        
    }

    public partial class OCRInterfaceClass
    {
        [DispId(1)]
        public virtual extern bool AutoInit { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] set; }
        
        [DispId(2)]
        public virtual extern string UserDictionary { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(3)]
        public virtual extern int Error { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(3)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(3)] set; }
        
        [DispId(4)]
        public virtual extern string ErrorText { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(5)]
        public virtual extern string IllegibleCharacter { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(5)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(5)] [param: MarshalAs(UnmanagedType.BStr)] set; }
        
        [DispId(6)]
        public virtual extern bool OpenSession { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(6)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(6)] set; }
        
        [DispId(7)]
        public virtual extern object Pages { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(7)] [param: MarshalAs(UnmanagedType.Struct)] set; }
        
        [DispId(8)]
        public virtual extern int RTKError { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(8)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(8)] set; }
        
        [DispId(12)]
        public virtual extern OCRINTERFACELib.enumLanguage Language { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(12)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(12)] set; }
        
        [DispId(13)]
        public virtual extern bool OCREngineFound { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(13)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(13)] set; }
        
        [DispId(15)]
        public virtual extern int OCRError { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(15)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(15)] set; }
        
        [DispId(16)]
        public virtual extern object Engines { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(16)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(16)] [param: MarshalAs(UnmanagedType.Struct)] set; }
        
        [DispId(17)]
        public virtual extern object Languages { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(17)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(17)] [param: MarshalAs(UnmanagedType.Struct)] set; }
        
        [DispId(20)]
        public virtual extern int RecognitionSpeed { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(20)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(20)] set; }
        
        public virtual extern event _DOCRInterfaceEvents_AsyncRecognizeDoneEventHandler AsyncRecognizeDone;
        public virtual extern event _DOCRInterfaceEvents_AsyncLocateDoneEventHandler AsyncLocateDone;
        public virtual extern event _DOCRInterfaceEvents_AsyncAutoRotateDoneEventHandler AsyncAutoRotateDone;
        public virtual extern event _DOCRInterfaceEvents_AutoRotateProgressEventHandler AutoRotateProgress;
        public virtual extern event _DOCRInterfaceEvents_RecognizeProgressEventHandler RecognizeProgress;
        public virtual extern event _DOCRInterfaceEvents_AsyncMultipleTasksDoneEventHandler AsyncMultipleTasksDone;
        public virtual extern event _DOCRInterfaceEvents_AsyncWhiteOnBlackDoneEventHandler AsyncWhiteOnBlackDone;
        public virtual extern event _DOCRInterfaceEvents_RequestPDFPasswordEventHandler RequestPDFPassword;
        public virtual extern event _DOCRInterfaceEvents_AsyncRecognitionHintEventHandler AsyncRecognitionHint;
    }

    [ComImport, Guid("4080A381-AD8D-11CF-9C96-444553540000"), CoClass(typeof(OCRInterfaceClass))]
    public interface OCRInterface : _DOCRInterface, _DOCRInterfaceEvents_Event
    {
    }

    [ComEventInterface(typeof(_DOCRInterfaceEvents), typeof(_DOCRInterfaceEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DOCRInterfaceEvents_Event
    {
        event _DOCRInterfaceEvents_AsyncRecognizeDoneEventHandler AsyncRecognizeDone;
        event _DOCRInterfaceEvents_AsyncLocateDoneEventHandler AsyncLocateDone;
        event _DOCRInterfaceEvents_AsyncAutoRotateDoneEventHandler AsyncAutoRotateDone;
        event _DOCRInterfaceEvents_AutoRotateProgressEventHandler AutoRotateProgress;
        event _DOCRInterfaceEvents_RecognizeProgressEventHandler RecognizeProgress;
        event _DOCRInterfaceEvents_AsyncMultipleTasksDoneEventHandler AsyncMultipleTasksDone;
        event _DOCRInterfaceEvents_AsyncWhiteOnBlackDoneEventHandler AsyncWhiteOnBlackDone;
        event _DOCRInterfaceEvents_RequestPDFPasswordEventHandler RequestPDFPassword;
        event _DOCRInterfaceEvents_AsyncRecognitionHintEventHandler AsyncRecognitionHint;
    }

    /// <summary>
    /// Events source interface of the currency recogniser (its IID is the one the provider's Init
    /// looks up); it declares no events.
    /// </summary>
    [ComImport, Guid("835E7025-EB15-11D1-9BF5-444553540000"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DEasyMoneyEvents
    {
    }

    [ComEventInterface(typeof(_DEasyMoneyEvents), typeof(_DEasyMoneyEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DEasyMoneyEvents_Event
    {
    }

    [ComImport, Guid("835E7024-EB15-11D1-9BF5-444553540000"), CoClass(typeof(EasyMoneyClass))]
    public interface EasyMoney : _DEasyMoney, _DEasyMoneyEvents_Event
    {
    }

    [ComImport, Guid("D559ECA4-B2EC-11CF-9C96-444553540000"), CoClass(typeof(AREAClass))]
    public interface AREA : IArea
    {
    }

    [ComImport, Guid("A7A664A0-AF09-11CF-9C96-444553540000"), CoClass(typeof(ImageClass))]
    public interface Image : IImage
    {
    }

    [ComImport, Guid("5CD62F82-C35D-4CC2-8EE7-0CD162F31622"), CoClass(typeof(LANGUAGECOLLECTIONClass))]
    public interface LANGUAGECOLLECTION : ILanguageCollection
    {
    }

    [ComImport, Guid("ABB5D022-AFBE-11CF-9C96-444553540000"), CoClass(typeof(LINECOLLECTIONClass))]
    public interface LINECOLLECTION : ILineCollection
    {
    }

    [ComImport, Guid("E4764AE4-F960-11D2-A7E1-00104B2BA6DC"), CoClass(typeof(OCRENGINECOLLECTIONClass))]
    public interface OCRENGINECOLLECTION : IOCREngineCollection
    {
    }

    [ComImport, Guid("E4764AE9-F960-11D2-A7E1-00104B2BA6DC"), CoClass(typeof(OCREngineClass))]
    public interface OCREngine : IOCREngine
    {
    }

    /// <summary>
    /// Finalize of the event provider (tlbimp's Finalize override, which C# spells as a
    /// destructor): unadvise every sink still connected and release the connection point.
    /// </summary>
    internal sealed partial class _DEasyMoneyEvents_EventProvider
    {
        ~_DEasyMoneyEvents_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_DEasyMoneyEvents_SinkHelper eventSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    /// <summary>
    /// Finalize of the event provider (tlbimp's Finalize override, which C# spells as a
    /// destructor): unadvise every sink still connected and release the connection point.
    /// </summary>
    internal sealed partial class _DOCRInterfaceEvents_EventProvider
    {
        ~_DOCRInterfaceEvents_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_DOCRInterfaceEvents_SinkHelper eventSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
