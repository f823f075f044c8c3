namespace FILECONVERSIONLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("2A545680-E665-11D0-9BF5-444553540000"), CoClass(typeof(CONVERSIONCOLLECTIONClass))]
    public interface CONVERSIONCOLLECTION : IConversionCollection
    {
    }

    [ComImport, Guid("C1DB8101-E402-11D0-9BF5-444553540000"), CoClass(typeof(FileConversionClass))]
    public interface FileConversion : _DFileConversion, _DFileConversionEvents_Event
    {
    }

    [ComEventInterface(typeof(_DFileConversionEvents), typeof(_DFileConversionEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DFileConversionEvents_Event
    {
        event _DFileConversionEvents_VirtualPrinterDocumentStartedEventHandler VirtualPrinterDocumentStarted;
        event _DFileConversionEvents_VirtualPrinterPagePrintedEventHandler VirtualPrinterPagePrinted;
    }
    internal sealed partial class _DFileConversionEvents_EventProvider
    {
        event _DFileConversionEvents_VirtualPrinterDocumentStartedEventHandler _DFileConversionEvents_Event.VirtualPrinterDocumentStarted { add { add_VirtualPrinterDocumentStarted(value); } remove { remove_VirtualPrinterDocumentStarted(value); } }
        event _DFileConversionEvents_VirtualPrinterPagePrintedEventHandler _DFileConversionEvents_Event.VirtualPrinterPagePrinted { add { add_VirtualPrinterPagePrinted(value); } remove { remove_VirtualPrinterPagePrinted(value); } }
    }

    public partial class FileConversionClass
    {
        public virtual extern event _DFileConversionEvents_VirtualPrinterDocumentStartedEventHandler VirtualPrinterDocumentStarted;
        public virtual extern event _DFileConversionEvents_VirtualPrinterPagePrintedEventHandler VirtualPrinterPagePrinted;
    }
}
