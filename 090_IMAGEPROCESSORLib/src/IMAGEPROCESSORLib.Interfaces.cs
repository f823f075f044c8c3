namespace IMAGEPROCESSORLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("205C31C9-113B-11D0-9C96-444553540000"), CoClass(typeof(AUTOMATIONFILTERClass))]
    public interface AUTOMATIONFILTER : IAutomationFilter
    {
    }

    [ComImport, Guid("205C31C1-113B-11D0-9C96-444553540000"), CoClass(typeof(ImageProcessorClass))]
    public interface ImageProcessor : _DImageProcessor, _DImageProcessorEvents_Event
    {
    }

    [ComImport, Guid("205C31C2-113B-11D0-9C96-444553540000"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DImageProcessorEvents
    {
    }

    [ComEventInterface(typeof(_DImageProcessorEvents), typeof(_DImageProcessorEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DImageProcessorEvents_Event
    {
    }

}
