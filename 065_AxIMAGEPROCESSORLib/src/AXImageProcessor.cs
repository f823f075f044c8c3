/*
 * Hosts a COM ActiveX control in Windows Forms, naming the same CLSID in the class attribute and
 * the base constructor, and exposes its methods as .NET calls. AttachInterfaces stores the
 * control's interface in ocx. Each public method checks that field and forwards the call, throwing
 * InvalidActiveXStateException while it is null. CreateSink uses ocx to subscribe a multicaster
 * object to the control's event connection point, and DetachSink ends that subscription through
 * the saved cookie.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using AxHost = System.Windows.Forms.AxHost;

namespace AxIMAGEPROCESSORLib
{
    /// <summary>
    /// Summary description for AxImageProcessor.
    /// </summary>
    [AxHost.ClsidAttribute("{205c31c3-113b-11d0-9c96-444553540000}")]
    [DesignTimeVisibleAttribute(true)]
    public class AxImageProcessor : AxHost
    {
        /// <summary>
        /// Null until AttachInterfaces succeeds. A failed cast there leaves it null, so every
        /// wrapper method then throws instead of calling through.
        /// </summary>
        IMAGEPROCESSORLib._DImageProcessor ocx = null;
        AxImageProcessorEventMulticaster eventMulticaster;
        /// <summary>
        /// Handle returned when CreateSink connects; DetachSink needs it to end the event
        /// subscription.
        /// </summary>
        AxHost.ConnectionPointCookie cookie;

        public AxImageProcessor() : base("205c31c3-113b-11d0-9c96-444553540000")
        {
            // Registers AboutBox so that AxHost's about-box request reaches the control's own
            // dialog.
            SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
        }

        #region Properties

        #endregion

        #region Methods

        public virtual object GetStaticThreshold()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetStaticThreshold", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // The result is passed back untouched as object, so callers must cast it themselves.
            object ret = ocx.GetStaticThreshold();
            return ret;
        }

        public virtual object GetBlockThreshold()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetBlockThreshold", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object ret = ocx.GetBlockThreshold();
            return ret;
        }

        public virtual object GetImageOrienter()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetImageOrienter", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object ret = ocx.GetImageOrienter();
            return ret;
        }

        public virtual object GetSplitColor()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetSplitColor", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object ret = ocx.GetSplitColor();
            return ret;
        }

        public virtual object GetImageSplitter()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetImageSplitter", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object ret = ocx.GetImageSplitter();
            return ret;
        }

        public virtual void AboutBox()
        {
            if (ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            ocx.AboutBox();
        }


        #endregion


        #region Overridden AxHost Methods

        protected override void CreateSink()
        {
            try
            {
                eventMulticaster = new AxImageProcessorEventMulticaster(this);
                // Passes ocx as the event source, so this depends on AttachInterfaces having set
                // it first. Any exception is discarded, leaving cookie unset.
                cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(IMAGEPROCESSORLib._DImageProcessorEvents));
            }
            catch (Exception e)
            {
            }
        }

        protected override void DetachSink()
        {
            try
            {
                // If CreateSink failed, cookie is null here. The resulting exception is caught and
                // discarded, like any error from Disconnect.
                cookie.Disconnect();
            }
            catch (Exception e)
            {
            }
        }


        protected override void AttachInterfaces()
        {
            try
            {
                // GetOcx returns the underlying COM object. If it does not implement
                // _DImageProcessor, the cast throws and the catch leaves ocx null.
                ocx = (IMAGEPROCESSORLib._DImageProcessor)GetOcx();
            }
            catch (Exception e)
            {
            }
        }



        #endregion
    }

    /// <summary>
    /// Helper class that support event handling for _DImageProcessorEvents Interface
    /// </summary>
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class AxImageProcessorEventMulticaster : IMAGEPROCESSORLib._DImageProcessorEvents
    {
        /// <summary>
        /// Owning control, set once from the constructor argument supplied by CreateSink.
        /// </summary>
        AxImageProcessor parent;

        public AxImageProcessorEventMulticaster(AxImageProcessor parent)
        {
            this.parent = parent;
        }
    }
}
