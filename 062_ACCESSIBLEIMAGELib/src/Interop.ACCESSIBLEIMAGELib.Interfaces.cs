namespace ACCESSIBLEIMAGELib
{
    using System;
    using System.Runtime.InteropServices;

    // Coclass and event interfaces that the classes of this type library list, in the shape tlbimp
    // gives them: each coclass interface carries its default interface's IID.
    [ComImport, Guid("E8C5F558-C6ED-4F30-BF7D-AA4FBAC51E78"), CoClass(typeof(AccessibleImageCtrlClass))]
    public interface AccessibleImageCtrl : IAccessibleImageCtrl, _IAccessibleImageCtrlEvents_Event
    {
    }

    [ComImport, Guid("BE92F6FC-0110-48B2-AE2D-C882AB3039D6"), CoClass(typeof(annotationClass))]
    public interface annotation : IAnnotation, _IAnnotationEvents_Event
    {
    }

    [ComImport, Guid("41A7D760-6018-11CF-9016-00AA0068841E"), CoClass(typeof(VBDataObjectClass))]
    public interface VBDataObject : IVBDataObject
    {
    }

    [ComImport, Guid("5E21D157-FDBD-4C91-9917-BF1D2E4B10CF"), CoClass(typeof(WordClass))]
    public interface Word : IWord
    {
    }

    [ComImport, Guid("8810C609-6A88-4BCB-B016-1216375AE2DD"), CoClass(typeof(WordCollectionClass))]
    public interface WordCollection : IWordCollection
    {
    }

    [ComEventInterface(typeof(_IAccessibleImageCtrlEvents), typeof(_IAccessibleImageCtrlEvents_EventProvider)), ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface _IAccessibleImageCtrlEvents_Event
    {
        event _IAccessibleImageCtrlEvents_SpeechStoppedEventHandler SpeechStopped;
        event _IAccessibleImageCtrlEvents_MouseDownEventHandler MouseDown;
        event _IAccessibleImageCtrlEvents_MouseDownImageEventHandler MouseDownImage;
        event _IAccessibleImageCtrlEvents_AnnotationEventEventHandler AnnotationEvent;
        event _IAccessibleImageCtrlEvents_MouseUpEventHandler MouseUp;
        event _IAccessibleImageCtrlEvents_MouseUpImageEventHandler MouseUpImage;
        event _IAccessibleImageCtrlEvents_DraggingStartedEventHandler DraggingStarted;
        event _IAccessibleImageCtrlEvents_DraggingStoppedEventHandler DraggingStopped;
        event _IAccessibleImageCtrlEvents_WriteToMagniReaderPageAsyncDoneEventHandler WriteToMagniReaderPageAsyncDone;
        event _IAccessibleImageCtrlEvents_MouseMoveEventHandler MouseMove;
        event _IAccessibleImageCtrlEvents_MouseMoveImageEventHandler MouseMoveImage;
        event _IAccessibleImageCtrlEvents_AnnotationClickedEventHandler AnnotationClicked;
        event _IAccessibleImageCtrlEvents_DoubleClickEventHandler DoubleClick;
        event _IAccessibleImageCtrlEvents_DoubleClickImageEventHandler DoubleClickImage;
        event _IAccessibleImageCtrlEvents_RenderAsyncDoneEventHandler RenderAsyncDone;
        event _IAccessibleImageCtrlEvents_OriginChangedEventHandler OriginChanged;
        event _IAccessibleImageCtrlEvents_OLEDragOverEventHandler OLEDragOver;
        event _IAccessibleImageCtrlEvents_OLEDragDropEventHandler OLEDragDrop;
        event _IAccessibleImageCtrlEvents_AnnotationDoubleClickedEventHandler AnnotationDoubleClicked;
        event _IAccessibleImageCtrlEvents_CursorPosChangedEventHandler CursorPosChanged;
    }

    /// <summary>
    /// Outgoing interface of an annotation (the IID the annotation event provider connects to); no
    /// caller handles any of its events.
    /// </summary>
    [ComImport, Guid("3B9D419D-3F93-4470-A299-4217E99697FD"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface _IAnnotationEvents
    {
    }

    [ComEventInterface(typeof(_IAnnotationEvents), typeof(_IAnnotationEvents_EventProvider)), ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface _IAnnotationEvents_Event
    {
    }

    // tlbimp's Finalize overrides of the two event providers, which C# spells as destructors:
    // unadvise every sink still connected and release the connection point.
    internal sealed partial class _IAccessibleImageCtrlEvents_EventProvider
    {
        ~_IAccessibleImageCtrlEvents_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_IAccessibleImageCtrlEvents_SinkHelper sink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }

    internal sealed partial class _IAnnotationEvents_EventProvider
    {
        ~_IAnnotationEvents_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_IAnnotationEvents_SinkHelper sink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
