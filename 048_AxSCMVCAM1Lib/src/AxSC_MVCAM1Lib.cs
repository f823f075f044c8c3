/*
 * Turns callbacks from the camera component's event interface into .NET-style events with a sender
 * and an argument object. The COM side calls a method on AxSC_MVCam1EventMulticaster. That method
 * packs the callback's parameters into a new argument object, or an empty System.EventArgs when
 * there are none, and hands it to the matching RaiseOn method of the parent AxSC_MVCam1, always
 * passing that parent as the sender. For the two callbacks with ref parameters, the argument
 * object's fields are copied back into those parameters after the raise returns, so handlers can
 * send values back to the caller.
 */
using System;

namespace AxSC_MVCAM1Lib
{
    public class _DSC_MVCam1Events_NotifyImageReadyEvent
    {
        /// <summary>
        /// Public and writable: a handler may replace it, and NotifyImageReady copies whatever is
        /// left here back to the caller's ref argument.
        /// </summary>
        public System.String fileName;

        public _DSC_MVCam1Events_NotifyImageReadyEvent(System.String fileName)
        {
            this.fileName = fileName;
        }
    }

    public class _DSC_MVCam1Events_ConnectionStatusChangedEvent
    {
        /// <summary>
        /// Both status values are stored as raw integers, unchanged from the callback.
        /// </summary>
        public System.Int32 oldStatus;

        public System.Int32 newStatus;

        public _DSC_MVCam1Events_ConnectionStatusChangedEvent(System.Int32 oldStatus, System.Int32 newStatus)
        {
            this.oldStatus = oldStatus;
            this.newStatus = newStatus;
        }
    }

    public class _DSC_MVCam1Events_ReRegisterUserLicenceEvent
    {
        public System.Int32 status;

        public _DSC_MVCam1Events_ReRegisterUserLicenceEvent(System.Int32 status)
        {
            this.status = status;
        }
    }

    public class _DSC_MVCam1Events_NewObjectDetectedEvent
    {
        /// <summary>
        /// All four fields are plain integers copied from the callback; nothing reads them back
        /// after the handlers run.
        /// </summary>
        public System.Int32 status;

        public System.Int32 objCounter;

        public System.Int32 autoBrightnessSteadyState;

        public System.Int32 numValidCorners;

        public _DSC_MVCam1Events_NewObjectDetectedEvent(System.Int32 status, System.Int32 objCounter, System.Int32 autoBrightnessSteadyState, System.Int32 numValidCorners)
        {
            this.status = status;
            this.objCounter = objCounter;
            this.autoBrightnessSteadyState = autoBrightnessSteadyState;
            this.numValidCorners = numValidCorners;
        }
    }

    public class _DSC_MVCam1Events_NotifyImageReadyOnMemoryEvent
    {
        /// <summary>
        /// This and handled are read back after the handlers return and written into the callback's
        /// ref parameters, so changes here reach the component; width, heigth and bitperpixel are
        /// not read back.
        /// </summary>
        public System.Int16 pImg;

        public System.Int32 width;

        public System.Int32 heigth;

        public System.Int32 bitperpixel;

        public System.Boolean handled;

        public _DSC_MVCam1Events_NotifyImageReadyOnMemoryEvent(System.Int16 pImg, System.Int32 width, System.Int32 heigth, System.Int32 bitperpixel, System.Boolean handled)
        {
            this.pImg = pImg;
            this.width = width;
            this.heigth = heigth;
            this.bitperpixel = bitperpixel;
            this.handled = handled;
        }
    }

    /// <summary>
	///		An event sink class that implements SC_MVCAM1Lib._DSC_MVCam1Events.
	/// </summary>
	[System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
	public class AxSC_MVCam1EventMulticaster: SC_MVCAM1Lib._DSC_MVCam1Events
	{
		/// <summary>
		/// Set once by the constructor and dereferenced by every callback, so a null parent makes
		/// the first event throw NullReferenceException.
		/// </summary>
		private AxSC_MVCam1 parent;

		/// <summary>
		///		Called by the AxHost class when it initializes itself. It creates a 
		///     AxSC_MVCam1EventMulticaster that will return a SC_MVCAM1Lib._DSC_MVCam1Events
		///     interface to the client.
		/// </summary>
		/// <param name="parent">The parent AxHost class</param>
		public AxSC_MVCam1EventMulticaster(AxSC_MVCam1 parent)
		{
			this.parent = parent;
		}

        /// <summary>
        /// Parameterless callbacks like this one allocate a fresh empty EventArgs per call rather
        /// than sharing one instance.
        /// </summary>
        public virtual void Initialized()
        {
            System.EventArgs e = new System.EventArgs();

            // The parent, not this sink, is passed as sender, so handlers see the host control as
            // the event source.
            parent.RaiseOnInitialized((object)parent, e);
        }

        public virtual void CamError()
        {
            System.EventArgs e = new System.EventArgs();

            parent.RaiseOnCamError((object)parent, e);
        }

        public virtual void LiveStreamOn()
        {
            System.EventArgs e = new System.EventArgs();

            parent.RaiseOnLiveStreamOn((object)parent, e);
        }

        public virtual void LiveStreamOff()
        {
            System.EventArgs e = new System.EventArgs();

            parent.RaiseOnLiveStreamOff((object)parent, e);
        }

        public virtual void CamClosed()
        {
            System.EventArgs e = new System.EventArgs();

            parent.RaiseOnCamClosed((object)parent, e);
        }

        public virtual void CamOpen()
        {
            System.EventArgs e = new System.EventArgs();

            parent.RaiseOnCamOpen((object)parent, e);
        }

        public virtual void MouseDown(System.Int16 button, System.Int16 shift, System.Int32 x, System.Int32 y)
        {
            // The mouse parameters are passed by value, so unlike the ref callbacks nothing is
            // copied back after the raise.
            _DSC_MVCam1Events_MouseDownEvent e = new _DSC_MVCam1Events_MouseDownEvent((button), (shift), (x), (y));

            parent.RaiseOnMouseDownEvent((object)parent, e);
        }

        public virtual void MouseUp(System.Int16 button, System.Int16 shift, System.Int32 x, System.Int32 y)
        {
            _DSC_MVCam1Events_MouseUpEvent e = new _DSC_MVCam1Events_MouseUpEvent((button), (shift), (x), (y));

            parent.RaiseOnMouseUpEvent((object)parent, e);
        }

        public virtual void NotifyImageReady(ref System.String fileName)
        {
            // The argument object starts with the caller's current file name.
            _DSC_MVCam1Events_NotifyImageReadyEvent e = new _DSC_MVCam1Events_NotifyImageReadyEvent((fileName));

            parent.RaiseOnNotifyImageReady((object)parent, e);

            // Copies the possibly changed name back through the ref parameter; without this step,
            // a handler's assignment to e.fileName would never reach the caller. Example: a caller
            // passes "a.bmp", a handler sets "b.bmp", and the caller sees "b.bmp".
            fileName = e.fileName;
        }

        public virtual void DblClick()
        {
            System.EventArgs e = new System.EventArgs();

            parent.RaiseOnDblClick((object)parent, e);
        }

        public virtual void ConnectionStatusChanged(System.Int32 oldStatus, System.Int32 newStatus)
        {
            _DSC_MVCam1Events_ConnectionStatusChangedEvent e = new _DSC_MVCam1Events_ConnectionStatusChangedEvent((oldStatus), (newStatus));

            // Both the previous and the new status travel together, so handlers can act on the
            // transition itself rather than only on the new state.
            parent.RaiseOnConnectionStatusChanged((object)parent, e);
        }

        public virtual void ReRegisterUserLicence(System.Int32 status)
        {
            _DSC_MVCam1Events_ReRegisterUserLicenceEvent e = new _DSC_MVCam1Events_ReRegisterUserLicenceEvent((status));

            parent.RaiseOnReRegisterUserLicence((object)parent, e);
        }

        public virtual void NewObjectDetected(System.Int32 status, System.Int32 objCounter, System.Int32 autoBrightnessSteadyState, System.Int32 numValidCorners)
        {
            _DSC_MVCam1Events_NewObjectDetectedEvent e = new _DSC_MVCam1Events_NewObjectDetectedEvent((status), (objCounter), (autoBrightnessSteadyState), (numValidCorners));

            parent.RaiseOnNewObjectDetected((object)parent, e);
        }

        public virtual void NotifyImageReadyOnMemory(ref System.Int16 pImg, System.Int32 width, System.Int32 heigth, System.Int32 bitperpixel, ref System.Boolean handled)
        {
            // The argument object takes a snapshot of pImg and handled at call time, so handlers
            // read and write its fields, not the caller's variables.
            _DSC_MVCam1Events_NotifyImageReadyOnMemoryEvent e = new _DSC_MVCam1Events_NotifyImageReadyOnMemoryEvent((pImg), (width), (heigth), (bitperpixel), (handled));

            parent.RaiseOnNotifyImageReadyOnMemory((object)parent, e);

            // These two write-backs must come after the raise, so they carry whatever the handlers
            // last stored. If no handler changes anything, the caller's pImg and handled come back
            // with the values they went in with.
            pImg = e.pImg;

            handled = e.handled;
        }
	}

    /// <summary>
    /// Each delegate pairs the sender with one of the argument classes above; its parameter types
    /// must match what the multicaster passes to the parent's raise methods.
    /// </summary>
    public delegate void _DSC_MVCam1Events_ConnectionStatusChangedEventHandler(object sender, _DSC_MVCam1Events_ConnectionStatusChangedEvent e);

    public delegate void _DSC_MVCam1Events_MouseDownEventHandler(object sender, _DSC_MVCam1Events_MouseDownEvent e);

    public delegate void _DSC_MVCam1Events_MouseUpEventHandler(object sender, _DSC_MVCam1Events_MouseUpEvent e);

    public delegate void _DSC_MVCam1Events_NewObjectDetectedEventHandler(object sender, _DSC_MVCam1Events_NewObjectDetectedEvent e);

    public delegate void _DSC_MVCam1Events_NotifyImageReadyEventHandler(object sender, _DSC_MVCam1Events_NotifyImageReadyEvent e);

    public delegate void _DSC_MVCam1Events_NotifyImageReadyOnMemoryEventHandler(object sender, _DSC_MVCam1Events_NotifyImageReadyOnMemoryEvent e);

    public delegate void _DSC_MVCam1Events_ReRegisterUserLicenceEventHandler(object sender, _DSC_MVCam1Events_ReRegisterUserLicenceEvent e);
}
