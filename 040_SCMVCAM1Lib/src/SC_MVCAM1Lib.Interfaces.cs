namespace SC_MVCAM1Lib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("06ED2704-783A-4F96-BA4B-31D6FA0142A3"), CoClass(typeof(SC_MVCam1Class))]
    public interface SC_MVCam1 : _DSC_MVCam1, _DSC_MVCam1Events_Event
    {
    }

    [ComEventInterface(typeof(_DSC_MVCam1Events), typeof(_DSC_MVCam1Events_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DSC_MVCam1Events_Event
    {
        event _DSC_MVCam1Events_InitializedEventHandler Initialized;
        event _DSC_MVCam1Events_CamErrorEventHandler CamError;
        event _DSC_MVCam1Events_LiveStreamOnEventHandler LiveStreamOn;
        event _DSC_MVCam1Events_LiveStreamOffEventHandler LiveStreamOff;
        event _DSC_MVCam1Events_CamClosedEventHandler CamClosed;
        event _DSC_MVCam1Events_CamOpenEventHandler CamOpen;
        event _DSC_MVCam1Events_MouseDownEventHandler MouseDown;
        event _DSC_MVCam1Events_MouseUpEventHandler MouseUp;
        event _DSC_MVCam1Events_NotifyImageReadyEventHandler NotifyImageReady;
        event _DSC_MVCam1Events_DblClickEventHandler DblClick;
        event _DSC_MVCam1Events_ConnectionStatusChangedEventHandler ConnectionStatusChanged;
        event _DSC_MVCam1Events_ReRegisterUserLicenceEventHandler ReRegisterUserLicence;
        event _DSC_MVCam1Events_NewObjectDetectedEventHandler NewObjectDetected;
        event _DSC_MVCam1Events_NotifyImageReadyOnMemoryEventHandler NotifyImageReadyOnMemory;
    }
    public partial class SC_MVCam1Class
    {
        public virtual extern event _DSC_MVCam1Events_CamClosedEventHandler CamClosed;
        public virtual extern event _DSC_MVCam1Events_CamErrorEventHandler CamError;
        public virtual extern event _DSC_MVCam1Events_CamOpenEventHandler CamOpen;
        public virtual extern event _DSC_MVCam1Events_ConnectionStatusChangedEventHandler ConnectionStatusChanged;
        public virtual extern event _DSC_MVCam1Events_DblClickEventHandler DblClick;
        public virtual extern event _DSC_MVCam1Events_InitializedEventHandler Initialized;
        public virtual extern event _DSC_MVCam1Events_LiveStreamOffEventHandler LiveStreamOff;
        public virtual extern event _DSC_MVCam1Events_LiveStreamOnEventHandler LiveStreamOn;
        public virtual extern event _DSC_MVCam1Events_MouseDownEventHandler MouseDown;
        public virtual extern event _DSC_MVCam1Events_MouseUpEventHandler MouseUp;
        public virtual extern event _DSC_MVCam1Events_NewObjectDetectedEventHandler NewObjectDetected;
        public virtual extern event _DSC_MVCam1Events_NotifyImageReadyEventHandler NotifyImageReady;
        public virtual extern event _DSC_MVCam1Events_NotifyImageReadyOnMemoryEventHandler NotifyImageReadyOnMemory;
        public virtual extern event _DSC_MVCam1Events_ReRegisterUserLicenceEventHandler ReRegisterUserLicence;
    }

    internal sealed partial class _DSC_MVCam1Events_EventProvider
    {
        event _DSC_MVCam1Events_CamClosedEventHandler _DSC_MVCam1Events_Event.CamClosed { add { add_CamClosed(value); } remove { remove_CamClosed(value); } }
        event _DSC_MVCam1Events_CamErrorEventHandler _DSC_MVCam1Events_Event.CamError { add { add_CamError(value); } remove { remove_CamError(value); } }
        event _DSC_MVCam1Events_CamOpenEventHandler _DSC_MVCam1Events_Event.CamOpen { add { add_CamOpen(value); } remove { remove_CamOpen(value); } }
        event _DSC_MVCam1Events_ConnectionStatusChangedEventHandler _DSC_MVCam1Events_Event.ConnectionStatusChanged { add { add_ConnectionStatusChanged(value); } remove { remove_ConnectionStatusChanged(value); } }
        event _DSC_MVCam1Events_DblClickEventHandler _DSC_MVCam1Events_Event.DblClick { add { add_DblClick(value); } remove { remove_DblClick(value); } }
        event _DSC_MVCam1Events_InitializedEventHandler _DSC_MVCam1Events_Event.Initialized { add { add_Initialized(value); } remove { remove_Initialized(value); } }
        event _DSC_MVCam1Events_LiveStreamOffEventHandler _DSC_MVCam1Events_Event.LiveStreamOff { add { add_LiveStreamOff(value); } remove { remove_LiveStreamOff(value); } }
        event _DSC_MVCam1Events_LiveStreamOnEventHandler _DSC_MVCam1Events_Event.LiveStreamOn { add { add_LiveStreamOn(value); } remove { remove_LiveStreamOn(value); } }
        event _DSC_MVCam1Events_MouseDownEventHandler _DSC_MVCam1Events_Event.MouseDown { add { add_MouseDown(value); } remove { remove_MouseDown(value); } }
        event _DSC_MVCam1Events_MouseUpEventHandler _DSC_MVCam1Events_Event.MouseUp { add { add_MouseUp(value); } remove { remove_MouseUp(value); } }
        event _DSC_MVCam1Events_NewObjectDetectedEventHandler _DSC_MVCam1Events_Event.NewObjectDetected { add { add_NewObjectDetected(value); } remove { remove_NewObjectDetected(value); } }
        event _DSC_MVCam1Events_NotifyImageReadyEventHandler _DSC_MVCam1Events_Event.NotifyImageReady { add { add_NotifyImageReady(value); } remove { remove_NotifyImageReady(value); } }
        event _DSC_MVCam1Events_NotifyImageReadyOnMemoryEventHandler _DSC_MVCam1Events_Event.NotifyImageReadyOnMemory { add { add_NotifyImageReadyOnMemory(value); } remove { remove_NotifyImageReadyOnMemory(value); } }
        event _DSC_MVCam1Events_ReRegisterUserLicenceEventHandler _DSC_MVCam1Events_Event.ReRegisterUserLicence { add { add_ReRegisterUserLicence(value); } remove { remove_ReRegisterUserLicence(value); } }
    }
    /// <summary>
    /// Finalize of the event provider (tlbimp's Finalize override, which C# spells as a
    /// destructor): unadvise every sink still connected and release the connection point.
    /// </summary>
    internal sealed partial class _DSC_MVCam1Events_EventProvider
    {
        ~_DSC_MVCam1Events_EventProvider()
        {
            Unadvise();
        }

        private void Unadvise()
        {
            lock (this)
            {
                if (m_ConnectionPoint == null) return;
                foreach (_DSC_MVCam1Events_SinkHelper eventSink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
