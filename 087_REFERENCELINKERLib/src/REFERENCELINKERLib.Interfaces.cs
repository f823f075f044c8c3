namespace REFERENCELINKERLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("418C2B03-82F1-11D2-B890-00104B2BA6E6"), CoClass(typeof(ReferenceLinkerClass))]
    public interface ReferenceLinker : _DReferenceLinker, _DReferenceLinkerEvents_Event
    {
    }

    [ComImport, Guid("418C2B04-82F1-11D2-B890-00104B2BA6E6"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DReferenceLinkerEvents
    {
    }

    [ComEventInterface(typeof(_DReferenceLinkerEvents), typeof(_DReferenceLinkerEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DReferenceLinkerEvents_Event
    {
    }
}
