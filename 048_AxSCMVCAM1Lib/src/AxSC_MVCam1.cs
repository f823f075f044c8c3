namespace AxSC_MVCAM1Lib
{
    /// <summary>
    /// AxHost wrapper of the camera control: it hosts the control, advises the multicaster on the
    /// control's _DSC_MVCam1Events connection point and raises the control's events. MouseDown and
    /// MouseUp are named MouseDownEvent and MouseUpEvent, as they clash with Control's own.
    /// </summary>
    [System.ComponentModel.DesignTimeVisible(true)]
    [System.ComponentModel.DefaultEvent("Initialized")]
    [System.Windows.Forms.AxHost.ClsidAttribute("{c237bbc6-2fb2-445e-a9db-b40d2bcad38a}")]
    public class AxSC_MVCam1 : System.Windows.Forms.AxHost
    {
        private SC_MVCAM1Lib._DSC_MVCam1 ocx;

        private AxSC_MVCam1EventMulticaster eventMulticaster;

        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;

        public AxSC_MVCam1() :
                base("c237bbc6-2fb2-445e-a9db-b40d2bcad38a")
        {
        }

        public event System.EventHandler Initialized;

        public event System.EventHandler CamError;

        public event System.EventHandler LiveStreamOn;

        public event System.EventHandler LiveStreamOff;

        public event System.EventHandler CamClosed;

        public event System.EventHandler CamOpen;

        public event _DSC_MVCam1Events_MouseDownEventHandler MouseDownEvent;

        public event _DSC_MVCam1Events_MouseUpEventHandler MouseUpEvent;

        public event _DSC_MVCam1Events_NotifyImageReadyEventHandler NotifyImageReady;

        public event System.EventHandler DblClick;

        public event _DSC_MVCam1Events_ConnectionStatusChangedEventHandler ConnectionStatusChanged;

        public event _DSC_MVCam1Events_ReRegisterUserLicenceEventHandler ReRegisterUserLicence;

        public event _DSC_MVCam1Events_NewObjectDetectedEventHandler NewObjectDetected;

        public event _DSC_MVCam1Events_NotifyImageReadyOnMemoryEventHandler NotifyImageReadyOnMemory;

        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxSC_MVCam1EventMulticaster(this);
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(SC_MVCAM1Lib._DSC_MVCam1Events));
            }
            catch (System.Exception)
            {
            }
        }

        protected override void DetachSink()
        {
            try
            {
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }

        protected override void AttachInterfaces()
        {
            try
            {
                this.ocx = ((SC_MVCAM1Lib._DSC_MVCam1)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        internal void RaiseOnInitialized(object sender, System.EventArgs e)
        {
            if ((this.Initialized != null))
            {
                this.Initialized(sender, e);
            }
        }

        internal void RaiseOnCamError(object sender, System.EventArgs e)
        {
            if ((this.CamError != null))
            {
                this.CamError(sender, e);
            }
        }

        internal void RaiseOnLiveStreamOn(object sender, System.EventArgs e)
        {
            if ((this.LiveStreamOn != null))
            {
                this.LiveStreamOn(sender, e);
            }
        }

        internal void RaiseOnLiveStreamOff(object sender, System.EventArgs e)
        {
            if ((this.LiveStreamOff != null))
            {
                this.LiveStreamOff(sender, e);
            }
        }

        internal void RaiseOnCamClosed(object sender, System.EventArgs e)
        {
            if ((this.CamClosed != null))
            {
                this.CamClosed(sender, e);
            }
        }

        internal void RaiseOnCamOpen(object sender, System.EventArgs e)
        {
            if ((this.CamOpen != null))
            {
                this.CamOpen(sender, e);
            }
        }

        internal void RaiseOnMouseDownEvent(object sender, _DSC_MVCam1Events_MouseDownEvent e)
        {
            if ((this.MouseDownEvent != null))
            {
                this.MouseDownEvent(sender, e);
            }
        }

        internal void RaiseOnMouseUpEvent(object sender, _DSC_MVCam1Events_MouseUpEvent e)
        {
            if ((this.MouseUpEvent != null))
            {
                this.MouseUpEvent(sender, e);
            }
        }

        internal void RaiseOnNotifyImageReady(object sender, _DSC_MVCam1Events_NotifyImageReadyEvent e)
        {
            if ((this.NotifyImageReady != null))
            {
                this.NotifyImageReady(sender, e);
            }
        }

        internal void RaiseOnDblClick(object sender, System.EventArgs e)
        {
            if ((this.DblClick != null))
            {
                this.DblClick(sender, e);
            }
        }

        internal void RaiseOnConnectionStatusChanged(object sender, _DSC_MVCam1Events_ConnectionStatusChangedEvent e)
        {
            if ((this.ConnectionStatusChanged != null))
            {
                this.ConnectionStatusChanged(sender, e);
            }
        }

        internal void RaiseOnReRegisterUserLicence(object sender, _DSC_MVCam1Events_ReRegisterUserLicenceEvent e)
        {
            if ((this.ReRegisterUserLicence != null))
            {
                this.ReRegisterUserLicence(sender, e);
            }
        }

        internal void RaiseOnNewObjectDetected(object sender, _DSC_MVCam1Events_NewObjectDetectedEvent e)
        {
            if ((this.NewObjectDetected != null))
            {
                this.NewObjectDetected(sender, e);
            }
        }

        internal void RaiseOnNotifyImageReadyOnMemory(object sender, _DSC_MVCam1Events_NotifyImageReadyOnMemoryEvent e)
        {
            if ((this.NotifyImageReadyOnMemory != null))
            {
                this.NotifyImageReadyOnMemory(sender, e);
            }
        }

    }

    public class _DSC_MVCam1Events_MouseDownEvent
    {
        public short button;
        public short shift;
        public int x;
        public int y;

        public _DSC_MVCam1Events_MouseDownEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }

    public class _DSC_MVCam1Events_MouseUpEvent
    {
        public short button;
        public short shift;
        public int x;
        public int y;

        public _DSC_MVCam1Events_MouseUpEvent(short button, short shift, int x, int y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
}
