/*
 * Wraps a COM object as a connection-point container and, through Init, looks up the connection
 * point for one fixed interface ID and prepares an empty list for sink helpers. The constructor
 * only casts the object, so the connection point and list stay null until Init runs. Dispose calls
 * Unadvise and then suppresses finalization.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices.ComTypes;


namespace ACCESSIBLEIMAGELib
{

    internal sealed partial class _IAnnotationEvents_EventProvider
        : _IAnnotationEvents_Event, IDisposable
    {

        // IConnectionPointContainer
        private IConnectionPointContainer m_ConnectionPointContainer;
        // Event Sink Helpers
        private System.Collections.ArrayList m_aEventSinkHelpers;
        // IConnectionPoint
        private IConnectionPoint m_ConnectionPoint;

        // private helpers
        private void Init()
        {
            IConnectionPoint tmpConnectionPoint = null;
            Guid tmpIID;
            tmpIID = new Guid(0x3B9D419D, 0x3F93, 0x4470,
               0xA2, 0x99, 0x42, 0x17, 0xE9, 0x96, 0x97, 0xFD);
            m_ConnectionPointContainer.FindConnectionPoint(ref tmpIID, out tmpConnectionPoint);
            m_ConnectionPoint = tmpConnectionPoint;
            m_aEventSinkHelpers = new ArrayList();

        }

        public _IAnnotationEvents_EventProvider(object RCWConnectionPointContainer)
        {
            // The cast throws InvalidCastException when the object does not implement
            // IConnectionPointContainer.
            m_ConnectionPointContainer = (IConnectionPointContainer)RCWConnectionPointContainer;
        }

        #region IDisposeable Members
        public void Dispose()
        {
            this.Unadvise();
            GC.SuppressFinalize(this);
        }
        #endregion

    }
}
