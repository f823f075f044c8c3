/*
 * Hosts an ActiveX control in Windows Forms and turns its two COM events into .NET events.
 * AttachInterfaces fetches the control's interface. CreateSink uses that interface to register a
 * multicaster object as the COM event sink through a connection point, so it depends on
 * AttachInterfaces having run first. DetachSink ends the registration. When the control fires
 * DirectionChange or ButtonChange, the multicaster wraps the arguments in an event object and
 * calls the host's matching Raise method, which invokes subscribed handlers.
 */
namespace AxDIRECTINPUTMANAGERLib {
    
    
    [System.ComponentModel.DesignTimeVisibleAttribute(true)]
    [System.ComponentModel.DefaultEventAttribute("DirectionChange")]
    [System.Windows.Forms.AxHost.ClsidAttribute("{97f59328-883a-11d2-b890-00104b2ba6e6}")]
    public class AxDirectInputManager : System.Windows.Forms.AxHost {
        private DIRECTINPUTMANAGERLib._DDirectInputManager ocx;
        private AxDirectInputManagerEventMulticaster eventMulticaster;
        /// <summary>
        /// Holds the connection point registration made in CreateSink; DetachSink disconnects
        /// through it.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// The string matches the CLSID in the class attribute; AxHost uses it to create the hosted
        /// control.
        /// </summary>
        public AxDirectInputManager() : 
                base("97f59328-883a-11d2-b890-00104b2ba6e6") {
        }
        
        public event _DDirectInputManagerEvents_DirectionChangeEventHandler DirectionChange;
        
        public event _DDirectInputManagerEvents_ButtonChangeEventHandler ButtonChange;
        
        /// <summary>
        /// The multicaster is the object COM calls back; the cookie ties it to the control's event
        /// interface.
        /// </summary>
        protected override void CreateSink() {
            try {
                this.eventMulticaster = new AxDirectInputManagerEventMulticaster(this);
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(DIRECTINPUTMANAGERLib._DDirectInputManagerEvents));
            }
            catch (System.Exception e) {
            }
        }
        
        protected override void DetachSink() {
            try {
                this.cookie.Disconnect();
            }
            catch (System.Exception e) {
            }
        }
        
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((DIRECTINPUTMANAGERLib._DDirectInputManager)(this.GetOcx()));
            }
            catch (System.Exception e) {
            }
        }
        
        /// <summary>
        /// The null check avoids a NullReferenceException when no handler has subscribed.
        /// </summary>
        internal void RaiseOnDirectionChange(object sender, _DDirectInputManagerEvents_DirectionChangeEvent e) {
            if ((this.DirectionChange != null)) {
                this.DirectionChange(sender, e);
            }
        }
        
        internal void RaiseOnButtonChange(object sender, _DDirectInputManagerEvents_ButtonChangeEvent e) {
            if ((this.ButtonChange != null)) {
                this.ButtonChange(sender, e);
            }
        }
    }

    #region Event classes
    /// <summary>
    /// Carries the callback arguments to .NET handlers as public fields, set once by the
    /// constructor.
    /// </summary>
    public class _DDirectInputManagerEvents_DirectionChangeEvent {
    
        public int nDirection;
        
        public bool bPressed;
        
        public _DDirectInputManagerEvents_DirectionChangeEvent(int nDirection, bool bPressed) { 
            this.nDirection = nDirection;
            this.bPressed = bPressed;
        }
    }
    
    public class _DDirectInputManagerEvents_ButtonChangeEvent {
    
        public int nButtonID;
        
        public bool bPressed;
        
        public _DDirectInputManagerEvents_ButtonChangeEvent(int nButtonID, bool bPressed) { 
            this.nButtonID = nButtonID;
            this.bPressed = bPressed;
        }
    }
    #endregion
    
    #region Delegates
    public delegate void _DDirectInputManagerEvents_ButtonChangeEventHandler(object sender, _DDirectInputManagerEvents_ButtonChangeEvent e);
    
    public delegate void _DDirectInputManagerEvents_DirectionChangeEventHandler(object sender, _DDirectInputManagerEvents_DirectionChangeEvent e);
    #endregion
    
    #region Wrapper Object for Events
    /// <summary>
    /// ClassInterfaceType.None keeps COM from generating a class interface, so COM sees only the
    /// implemented event interface.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxDirectInputManagerEventMulticaster : DIRECTINPUTMANAGERLib._DDirectInputManagerEvents {
        
		private AxDirectInputManager parent;

        public AxDirectInputManagerEventMulticaster(AxDirectInputManager parent) {
            this.parent = parent;
        }
        /// <summary>
        /// Called through COM when the control fires the event; the host, not the multicaster, is
        /// passed as sender, so handlers see the control they subscribed to.
        /// </summary>
        public virtual void DirectionChange(int nDirection, bool bPressed) {
            _DDirectInputManagerEvents_DirectionChangeEvent e = new _DDirectInputManagerEvents_DirectionChangeEvent(nDirection, bPressed);
            this.parent.RaiseOnDirectionChange(parent, e);
        }
        
        /// <summary>
        /// Same path as DirectionChange, carrying the button identifier and its pressed state.
        /// </summary>
        public virtual void ButtonChange(int nButtonID, bool bPressed) {
            _DDirectInputManagerEvents_ButtonChangeEvent e = new _DDirectInputManagerEvents_ButtonChangeEvent(nButtonID, bPressed);
            this.parent.RaiseOnButtonChange(parent, e);
        }
    }
    #endregion
}
