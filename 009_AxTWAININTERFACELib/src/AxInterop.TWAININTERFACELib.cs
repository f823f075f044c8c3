/*
 * Adapts COM scanner callbacks into .NET-style event calls on an AxTWAINInterface. The multicaster
 * implements the library's event interface. Each callback wraps its arguments in one of the small
 * argument classes, or in an empty EventArgs, and passes them to the matching Raise method on the
 * parent, with the parent as sender. ScannedPicture is the one two-way callback: handlers may
 * change doNotDelete, and that value goes back to the caller through the ref parameter.
 */
namespace AxTWAININTERFACELib {    

	/// <summary>
	/// Holds the percentage exactly as the callback passed it; no range is checked here.
	/// </summary>
	public class _DTWAINInterfaceEvents_ScanPercentDoneEvent {
		public int percentDone;
		public _DTWAINInterfaceEvents_ScanPercentDoneEvent(int percentDone) {
			this.percentDone = percentDone;
		}
	}

	/// <summary>
	/// The fields are public and writable so that a handler can set doNotDelete before
	/// ScannedPicture reads it back.
	/// </summary>
	public class _DTWAINInterfaceEvents_ScannedPictureEvent {
		public int picturePtr;
		public int doNotDelete;
		public _DTWAINInterfaceEvents_ScannedPictureEvent(int picturePtr,int doNotDelete) {
			this.picturePtr = picturePtr;
			this.doNotDelete = doNotDelete;
		}
	}

	public class _DTWAINInterfaceEvents_ScannerButtonPressedEvent {
		public TWAININTERFACELib.enumLaunchType launchType;
		public _DTWAINInterfaceEvents_ScannerButtonPressedEvent(TWAININTERFACELib.enumLaunchType launchType) {
			this.launchType = launchType;
		}
	}

	public delegate void _DTWAINInterfaceEvents_ScanPercentDoneEventHandler (object sender, _DTWAINInterfaceEvents_ScanPercentDoneEvent e);
	public delegate void _DTWAINInterfaceEvents_ScannedPictureEventHandler (object sender, _DTWAINInterfaceEvents_ScannedPictureEvent e);
	public delegate void _DTWAINInterfaceEvents_ScannerButtonPressedEventHandler (object sender, _DTWAINInterfaceEvents_ScannerButtonPressedEvent e);
	
	/// <summary>
	/// With ClassInterfaceType.None, no class interface is generated, so COM reaches this object
	/// only through the event interface it implements.
	/// </summary>
	[System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
	public  class AxTWAINInterfaceEventMulticaster :TWAININTERFACELib._DTWAINInterfaceEvents {
		
		/// <summary>
		/// Set once in the constructor; a null parent makes every callback throw a
		/// NullReferenceException.
		/// </summary>
		AxTWAINInterface parent;
		
		public AxTWAINInterfaceEventMulticaster(AxTWAINInterface parent) {
			this.parent = parent;
		}

		public virtual void ScanPercentDone(int percentDone) {
				_DTWAINInterfaceEvents_ScanPercentDoneEvent e = new _DTWAINInterfaceEvents_ScanPercentDoneEvent(percentDone);
				parent.RaiseOnScanPercentDone(parent,e);
		}

		public virtual void ScanStarted() {
				System.EventArgs e = new System.EventArgs();
				parent.RaiseOnScanStarted(parent,e);
		}

		public virtual void ScanDone() {
				System.EventArgs e = new System.EventArgs();
				parent.RaiseOnScanDone(parent,e);
		}

		public virtual void ScanCanceled() {
				System.EventArgs e = new System.EventArgs();
				parent.RaiseOnScanCanceled(parent,e);
		}

		public virtual void ScanFailed() {
				System.EventArgs e = new System.EventArgs();
				parent.RaiseOnScanFailed(parent,e);
		}

		public virtual void InitializationDone() {
				System.EventArgs e = new System.EventArgs();
				parent.RaiseOnInitializationDone(parent,e);
		}

		/// <summary>
		/// doNotDelete arrives by ref and is copied into the argument object before the handlers
		/// run.
		/// </summary>
		public virtual void ScannedPicture(int picturePtr, ref int doNotDelete) {
				_DTWAINInterfaceEvents_ScannedPictureEvent e = new _DTWAINInterfaceEvents_ScannedPictureEvent(picturePtr,doNotDelete);
				parent.RaiseOnScannedPicture(parent,e);
				// Copies back whatever the handlers left in the field; if none changed it, the
				// caller gets its original value.
				doNotDelete = e.doNotDelete;
		}
	
		public virtual void TransferReady() {
				System.EventArgs e = new System.EventArgs();
				parent.RaiseOnTransferReady(parent,e);
		}

		public virtual void ScannerButtonPressed(TWAININTERFACELib.enumLaunchType launchType) {
				_DTWAINInterfaceEvents_ScannerButtonPressedEvent e = new _DTWAINInterfaceEvents_ScannerButtonPressedEvent(launchType);
				parent.RaiseOnScannerButtonPressed(parent,e);
		}

	}
}
