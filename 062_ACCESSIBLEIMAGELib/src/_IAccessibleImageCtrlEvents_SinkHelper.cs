/*
 * Receives event calls through the _IAccessibleImageCtrlEvents interface and forwards each one to
 * a matching delegate stored in a public field. Each of its twenty public methods reads only its
 * own field. When that field holds a delegate, it is invoked with the arguments unchanged; when it
 * is null, the call simply returns. Code in the same assembly creates the helper, since the
 * constructor is internal, and then sets the fields it wants handled, so any event left unset is
 * silently dropped. The integer cookie field is kept alongside the delegates but is not used by
 * any method here.
 */
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;


namespace ACCESSIBLEIMAGELib
{
    /// <summary>
    /// ClassInterfaceType.None stops a class interface from being generated, so COM clients see
    /// only the implemented events interface; FHidden marks the type as hidden in type-library
    /// browsers.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None),
    System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public sealed class _IAccessibleImageCtrlEvents_SinkHelper : _IAccessibleImageCtrlEvents
    {

        /// <summary>
        /// There is one public delegate field per event, each matching the method of the same base
        /// name below. They are plain fields rather than events, so any holder of the helper can
        /// replace or clear a handler directly. Assigning one overwrites it, while combining with
        /// += builds a multicast list that is invoked in order.
        /// </summary>
        public _IAccessibleImageCtrlEvents_SpeechStoppedEventHandler m_SpeechStoppedDelegate;
        public _IAccessibleImageCtrlEvents_MouseDownEventHandler m_MouseDownDelegate;
        public _IAccessibleImageCtrlEvents_MouseDownImageEventHandler m_MouseDownImageDelegate;
        public _IAccessibleImageCtrlEvents_AnnotationEventEventHandler m_AnnotationEventDelegate;
        public _IAccessibleImageCtrlEvents_MouseUpEventHandler m_MouseUpDelegate;
        public _IAccessibleImageCtrlEvents_MouseUpImageEventHandler m_MouseUpImageDelegate;
        public _IAccessibleImageCtrlEvents_DraggingStartedEventHandler m_DraggingStartedDelegate;
        public _IAccessibleImageCtrlEvents_DraggingStoppedEventHandler m_DraggingStoppedDelegate;
        public _IAccessibleImageCtrlEvents_WriteToMagniReaderPageAsyncDoneEventHandler m_WriteToMagniReaderPageAsyncDoneDelegate;
        public _IAccessibleImageCtrlEvents_MouseMoveEventHandler m_MouseMoveDelegate;
        public _IAccessibleImageCtrlEvents_MouseMoveImageEventHandler m_MouseMoveImageDelegate;
        public _IAccessibleImageCtrlEvents_AnnotationClickedEventHandler m_AnnotationClickedDelegate;
        public _IAccessibleImageCtrlEvents_DoubleClickEventHandler m_DoubleClickDelegate;
        public _IAccessibleImageCtrlEvents_DoubleClickImageEventHandler m_DoubleClickImageDelegate;
        public _IAccessibleImageCtrlEvents_RenderAsyncDoneEventHandler m_RenderAsyncDoneDelegate;
        public _IAccessibleImageCtrlEvents_OriginChangedEventHandler m_OriginChangedDelegate;
        public _IAccessibleImageCtrlEvents_OLEDragOverEventHandler m_OLEDragOverDelegate;
        public _IAccessibleImageCtrlEvents_OLEDragDropEventHandler m_OLEDragDropDelegate;
        public _IAccessibleImageCtrlEvents_AnnotationDoubleClickedEventHandler m_AnnotationDoubleClickedDelegate;
        public _IAccessibleImageCtrlEvents_CursorPosChangedEventHandler m_CursorPosChangedDelegate;

        /// <summary>
        /// Set to zero by the constructor; no member of this class reads or changes it afterwards,
        /// so any other value is written by the code that owns the helper.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// Every method below uses the same guard: a null field means nobody subscribed, and the
        /// call returns without doing anything instead of throwing. If the delegate throws, the
        /// exception propagates to whoever raised the event.
        /// </summary>
        public void SpeechStopped()
        {
            if (this.m_SpeechStoppedDelegate != null)
                this.m_SpeechStoppedDelegate();
            else
            {
                return;
            }
        }
        /// <summary>
        /// Forwards window coordinates x and y together with the Button and Shift codes exactly as
        /// received; no translation or range check happens here.
        /// </summary>
        public void MouseDown(short Button, short Shift, int x, int y)
        {
            if (this.m_MouseDownDelegate != null)
                this.m_MouseDownDelegate(Button, Shift, x, y);
            else
            {
                return;
            }
        }
        /// <summary>
        /// Differs from MouseDown only in which delegate is called and in the PixelX/PixelY
        /// parameter names; the values pass through unchanged.
        /// </summary>
        public void MouseDownImage(short Button, short Shift, int PixelX, int PixelY)
        {
            if (this.m_MouseDownImageDelegate != null)
                this.m_MouseDownImageDelegate(Button, Shift, PixelX, PixelY);
            else
            {
                return;
            }
        }
        /// <summary>
        /// MouseData is typed object, so whatever the sender supplies, including null, reaches the
        /// handler without conversion; ButtonId is passed as the same string reference.
        /// </summary>
        public void AnnotationEvent(annotation Annotation, string ButtonId, object MouseData)
        {
            if (this.m_AnnotationEventDelegate != null)
                this.m_AnnotationEventDelegate(Annotation, ButtonId, MouseData);
            else
            {
                return;
            }
        }
        public void MouseUp(short Button, short Shift, int x, int y)
        {
            if (this.m_MouseUpDelegate != null)
                this.m_MouseUpDelegate(Button, Shift, x, y);
            else
            {
                return;
            }
        }
        public void MouseUpImage(short Button, short Shift, int PixelX, int PixelY)
        {
            if (this.m_MouseUpImageDelegate != null)
                this.m_MouseUpImageDelegate(Button, Shift, PixelX, PixelY);
            else
            {
                return;
            }
        }
        public void DraggingStarted(annotation Annotation)
        {
            if (this.m_DraggingStartedDelegate != null)
                this.m_DraggingStartedDelegate(Annotation);
            else
            {
                return;
            }
        }
        public void DraggingStopped(annotation Annotation)
        {
            if (this.m_DraggingStoppedDelegate != null)
                this.m_DraggingStoppedDelegate(Annotation);
            else
            {
                return;
            }
        }
        /// <summary>
        /// Carries no arguments; a handler learns only that the notification arrived.
        /// </summary>
        public void WriteToMagniReaderPageAsyncDone()
        {
            if (this.m_WriteToMagniReaderPageAsyncDoneDelegate != null)
                this.m_WriteToMagniReaderPageAsyncDoneDelegate();
            else
            {
                return;
            }
        }
        public void MouseMove(short Button, short Shift, int x, int y)
        {
            if (this.m_MouseMoveDelegate != null)
                this.m_MouseMoveDelegate(Button, Shift, x, y);
            else
            {
                return;
            }
        }
        public void MouseMoveImage(short Button, short Shift, int PixelX, int PixelY)
        {
            if (this.m_MouseMoveImageDelegate != null)
                this.m_MouseMoveImageDelegate(Button, Shift, PixelX, PixelY);
            else
            {
                return;
            }
        }
        public void AnnotationClicked(annotation Annotation)
        {
            if (this.m_AnnotationClickedDelegate != null)
                this.m_AnnotationClickedDelegate(Annotation);
            else
            {
                return;
            }
        }
        public void DoubleClick(int x, int y)
        {
            if (this.m_DoubleClickDelegate != null)
                this.m_DoubleClickDelegate(x, y);
            else
            {
                return;
            }
        }
        public void DoubleClickImage(int PixelX, int PixelY)
        {
            if (this.m_DoubleClickImageDelegate != null)
                this.m_DoubleClickImageDelegate(PixelX, PixelY);
            else
            {
                return;
            }
        }
        public void RenderAsyncDone()
        {
            if (this.m_RenderAsyncDoneDelegate != null)
                this.m_RenderAsyncDoneDelegate();
            else
            {
                return;
            }
        }
        public void OriginChanged(int xPixel, int yPixel)
        {
            if (this.m_OriginChangedDelegate != null)
                this.m_OriginChangedDelegate(xPixel, yPixel);
            else
            {
                return;
            }
        }
        /// <summary>
        /// pfEffect is passed by reference, so a value the handler writes becomes the value the
        /// caller sees after return; with no handler it comes back as it went in.
        /// </summary>
        public void OLEDragOver(VBDataObject Data, ref int pfEffect, int Button, int Shift, int x, int y, int State)
        {
            if (this.m_OLEDragOverDelegate != null)
                this.m_OLEDragOverDelegate(Data, ref pfEffect, Button, Shift, x, y, State);
            else
            {
                return;
            }
        }
        /// <summary>
        /// Handles pfEffect by reference in the same way as OLEDragOver, but has no State argument.
        /// </summary>
        public void OLEDragDrop(VBDataObject Data, ref int pfEffect, int Button, int Shift, int x, int y)
        {
            if (this.m_OLEDragDropDelegate != null)
                this.m_OLEDragDropDelegate(Data, ref pfEffect, Button, Shift, x, y);
            else
            {
                return;
            }
        }
        public void AnnotationDoubleClicked(annotation Annotation)
        {
            if (this.m_AnnotationDoubleClickedDelegate != null)
                this.m_AnnotationDoubleClickedDelegate(Annotation);
            else
            {
                return;
            }
        }
        /// <summary>
        /// lLocation is forwarded as a single int; the helper attaches no meaning to its value.
        /// </summary>
        public void CursorPosChanged(int lLocation)
        {
            if (this.m_CursorPosChangedDelegate != null)
                this.m_CursorPosChangedDelegate(lLocation);
            else
            {
                return;
            }
        }

        /// <summary>
        /// Internal, so only code in this assembly can create a helper. The explicit assignments
        /// repeat the defaults the runtime already gives fields, leaving every event unhandled
        /// until a caller sets its delegate.
        /// </summary>
        internal _IAccessibleImageCtrlEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_SpeechStoppedDelegate = null;
            this.m_MouseDownDelegate = null;
            this.m_MouseDownImageDelegate = null;
            this.m_AnnotationEventDelegate = null;
            this.m_MouseUpDelegate = null;
            this.m_MouseUpImageDelegate = null;
            this.m_DraggingStartedDelegate = null;
            this.m_DraggingStoppedDelegate = null;
            this.m_WriteToMagniReaderPageAsyncDoneDelegate = null;
            this.m_MouseMoveDelegate = null;
            this.m_MouseMoveImageDelegate = null;
            this.m_AnnotationClickedDelegate = null;
            this.m_DoubleClickDelegate = null;
            this.m_DoubleClickImageDelegate = null;
            this.m_RenderAsyncDoneDelegate = null;
            this.m_OriginChangedDelegate = null;
            this.m_OLEDragOverDelegate = null;
            this.m_OLEDragDropDelegate = null;
            this.m_AnnotationDoubleClickedDelegate = null;
            this.m_CursorPosChangedDelegate = null;
        }
    }

}
