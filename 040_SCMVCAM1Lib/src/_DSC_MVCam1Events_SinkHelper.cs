/*
 * Forwards each callback of the _DSC_MVCam1Events interface to a matching public delegate field,
 * so outside code can attach .NET handlers to events raised through that interface. Each method
 * checks its own field and calls it with the same arguments, and does nothing when the field is
 * null. The fields are the only shared state. The internal constructor clears them all, so a new
 * sink ignores every event until code in the assembly assigns handlers.
 */
namespace SC_MVCAM1Lib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// ClassInterfaceType.None stops COM interop from generating a class interface, so callers
    /// reach this object only through the interfaces it implements.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), TypeLibType((short) 0x10)]
    public sealed class _DSC_MVCam1Events_SinkHelper : _DSC_MVCam1Events
    {
        /// <summary>
        /// Each field holds the handler for one event, and null means nobody listens. If a field
        /// holds a multicast delegate, every combined handler runs in order on a single call.
        /// </summary>
        public _DSC_MVCam1Events_InitializedEventHandler m_InitializedDelegate;
        public _DSC_MVCam1Events_CamErrorEventHandler m_CamErrorDelegate;
        public _DSC_MVCam1Events_LiveStreamOnEventHandler m_LiveStreamOnDelegate;
        public _DSC_MVCam1Events_LiveStreamOffEventHandler m_LiveStreamOffDelegate;
        public _DSC_MVCam1Events_CamClosedEventHandler m_CamClosedDelegate;
        public _DSC_MVCam1Events_CamOpenEventHandler m_CamOpenDelegate;
        public _DSC_MVCam1Events_MouseDownEventHandler m_MouseDownDelegate;
        public _DSC_MVCam1Events_MouseUpEventHandler m_MouseUpDelegate;
        public _DSC_MVCam1Events_NotifyImageReadyEventHandler m_NotifyImageReadyDelegate;
        public _DSC_MVCam1Events_DblClickEventHandler m_DblClickDelegate;
        public _DSC_MVCam1Events_ConnectionStatusChangedEventHandler m_ConnectionStatusChangedDelegate;
        public _DSC_MVCam1Events_ReRegisterUserLicenceEventHandler m_ReRegisterUserLicenceDelegate;
        public _DSC_MVCam1Events_NewObjectDetectedEventHandler m_NewObjectDetectedDelegate;
        public _DSC_MVCam1Events_NotifyImageReadyOnMemoryEventHandler m_NotifyImageReadyOnMemoryDelegate;
        /// <summary>
        /// The constructor sets this to zero. This class only stores it, and other code may set it.
        /// </summary>
        public int m_dwCookie;

        /// <summary>
        /// The same pattern repeats below: check for null, then make one synchronous call on the
        /// raiser's thread. An exception thrown by a handler passes straight back to whoever raised
        /// the event.
        /// </summary>
        public void Initialized()
        {
            if (this.m_InitializedDelegate != null)
            {
                this.m_InitializedDelegate();
                return;
            }
        }

        public void CamError()
        {
            if (this.m_CamErrorDelegate != null)
            {
                this.m_CamErrorDelegate();
                return;
            }
        }

        public void LiveStreamOn()
        {
            if (this.m_LiveStreamOnDelegate != null)
            {
                this.m_LiveStreamOnDelegate();
                return;
            }
        }

        public void LiveStreamOff()
        {
            if (this.m_LiveStreamOffDelegate != null)
            {
                this.m_LiveStreamOffDelegate();
                return;
            }
        }

        public void CamClosed()
        {
            if (this.m_CamClosedDelegate != null)
            {
                this.m_CamClosedDelegate();
                return;
            }
        }

        public void CamOpen()
        {
            if (this.m_CamOpenDelegate != null)
            {
                this.m_CamOpenDelegate();
                return;
            }
        }

        public void MouseDown(short a, short b, int c, int d)
        {
            if (this.m_MouseDownDelegate != null)
            {
                this.m_MouseDownDelegate(a, b, c, d);
                return;
            }
        }

        public void MouseUp(short a, short b, int c, int d)
        {
            if (this.m_MouseUpDelegate != null)
            {
                this.m_MouseUpDelegate(a, b, c, d);
                return;
            }
        }

        /// <summary>
        /// Because the string is passed by ref, a handler may assign a new value to it. That value
        /// reaches the raiser once this call returns.
        /// </summary>
        public void NotifyImageReady(ref string a)
        {
            if (this.m_NotifyImageReadyDelegate != null)
            {
                this.m_NotifyImageReadyDelegate(ref a);
                return;
            }
        }

        public void DblClick()
        {
            if (this.m_DblClickDelegate != null)
            {
                this.m_DblClickDelegate();
                return;
            }
        }

        public void ConnectionStatusChanged(int a, int b)
        {
            if (this.m_ConnectionStatusChangedDelegate != null)
            {
                this.m_ConnectionStatusChangedDelegate(a, b);
                return;
            }
        }

        public void ReRegisterUserLicence(int a)
        {
            if (this.m_ReRegisterUserLicenceDelegate != null)
            {
                this.m_ReRegisterUserLicenceDelegate(a);
                return;
            }
        }

        public void NewObjectDetected(int a, int b, int c, int d)
        {
            if (this.m_NewObjectDetectedDelegate != null)
            {
                this.m_NewObjectDetectedDelegate(a, b, c, d);
                return;
            }
        }

        /// <summary>
        /// a and e travel by reference. Whatever the handler writes to them, for example setting e
        /// to true, is what the raiser sees afterward. With no handler, both keep the values the
        /// raiser passed in.
        /// </summary>
        public void NotifyImageReadyOnMemory(ref short a, int b, int c, int d, ref bool e)
        {
            if (this.m_NotifyImageReadyOnMemoryDelegate != null)
            {
                this.m_NotifyImageReadyOnMemoryDelegate(ref a, b, c, d, ref e);
                return;
            }
        }

        /// <summary>
        /// Only code inside this assembly can create a sink. The explicit nulls match the field
        /// defaults, so every event method is a no-op until a delegate is assigned.
        /// </summary>
        internal _DSC_MVCam1Events_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_InitializedDelegate = null;
            this.m_CamErrorDelegate = null;
            this.m_LiveStreamOnDelegate = null;
            this.m_LiveStreamOffDelegate = null;
            this.m_CamClosedDelegate = null;
            this.m_CamOpenDelegate = null;
            this.m_MouseDownDelegate = null;
            this.m_MouseUpDelegate = null;
            this.m_NotifyImageReadyDelegate = null;
            this.m_DblClickDelegate = null;
            this.m_ConnectionStatusChangedDelegate = null;
            this.m_ReRegisterUserLicenceDelegate = null;
            this.m_NewObjectDetectedDelegate = null;
            this.m_NotifyImageReadyOnMemoryDelegate = null;
        }
    }
}
