/*
 * Declares the document manager library's COM interfaces and carries its RequestPassword event
 * into .NET. Adding a handler makes the event provider look up the connection point if it has
 * none, then create a sink helper, advise it, and keep it together with its cookie. When the COM
 * object raises the event, the sink passes reason, password and cancel to the handler by
 * reference. Removing a handler unadvises the first sink holding an equal delegate; removing the
 * last sink releases the connection point, so the next add starts again from Init. The empty
 * CoClass interfaces name the class that new creates for them.
 */
#pragma warning disable 1591

namespace DOCUMENTMANAGERLib
{
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System;
    
    // _DDocumentManagerEvents_RequestPasswordEventHandler is built from its fuller copy in Interop.DOCUMENTMANAGERLib._DDocumentManagerEvents.cs.
    
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class _DDocumentManagerEvents_SinkHelper : _DDocumentManagerEvents
    {
        
        /// <summary>
        /// Handler this sink forwards to. It is set by add_RequestPassword only after Advise has
        /// succeeded, and remove_RequestPassword skips any sink whose handler is null.
        /// </summary>
        public _DDocumentManagerEvents_RequestPasswordEventHandler m_RequestPasswordDelegate;
        
        /// <summary>
        /// Cookie returned by Advise for this sink. remove_RequestPassword passes it to Unadvise so
        /// that exactly this sink is disconnected.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        /// Called through the events interface once the sink has been advised on the connection
        /// point.
        /// </summary>
        public void RequestPassword(int reason, ref string password, ref bool cancel)
        {
            // With no delegate set, the event is ignored, and password and cancel go back exactly
            // as the caller passed them.
            if ((this.m_RequestPasswordDelegate != null))
            {
                // password and cancel are passed by reference, so whatever the handler assigns is
                // what the COM caller gets back; for example, setting cancel to true returns true.
                this.m_RequestPasswordDelegate(reason, ref password, ref cancel);
            }
        }
        
        /// <summary>
        /// The constructor is internal, so sinks are created inside this assembly, by
        /// add_RequestPassword, which fills in both fields afterwards.
        /// </summary>
        internal _DDocumentManagerEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_RequestPasswordDelegate = null;
        }
    }
    
    internal sealed partial class _DDocumentManagerEvents_EventProvider : _DDocumentManagerEvents_Event, IDisposable
    {
        
        /// <summary>
        /// COM object given to the constructor. It is kept so the connection point can be looked up
        /// whenever Init runs.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        
        /// <summary>
        /// Sinks currently advised. It is null before the first add and null again after the last
        /// sink is removed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        
        /// <summary>
        /// Connection point all sinks are advised on. Null means Init must run before the next
        /// Advise.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Finds the connection point and starts an empty sink list. It runs lazily from
        /// add_RequestPassword, not from the constructor.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tmpConnectionPoint = null;
            // IID passed to FindConnectionPoint, built through the Guid byte-array constructor. It
            // selects which outgoing interface's connection point the sinks join.
            System.Guid tmpIID = new System.Guid(new byte[] {66, 205, 63, 1, 57, 197, 207, 17, 156, 150, 68, 69, 83, 84, 0, 0});
            // If the container has no such point, the interop call throws before either field is
            // assigned, so a later add tries again.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref tmpIID, out tmpConnectionPoint);
            this.m_ConnectionPoint = tmpConnectionPoint;
            // Init only runs while the connection point is null, and remove_RequestPassword nulls
            // the point and the list together, so no advised sink is dropped here.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }
        
        /// <summary>
        /// Every call advises a new sink, even for a handler already added. Adding the same handler
        /// twice makes two sinks, and the handler runs twice per event.
        /// </summary>
        public void add_RequestPassword(_DDocumentManagerEvents_RequestPasswordEventHandler handler)
        {
            // Locking on the provider keeps add and remove from interleaving over the list and the
            // connection point.
            lock (this)
            {
                if ((this.m_ConnectionPoint == null))
                {
                    this.Init();
                }
                _DDocumentManagerEvents_SinkHelper tmpSinkHelper = new _DDocumentManagerEvents_SinkHelper();
                int tmpCookie = 0;
                // Advise comes before the sink is stored. If it throws, nothing is kept and the
                // handler is not attached.
                this.m_ConnectionPoint.Advise(tmpSinkHelper, out tmpCookie);
                tmpSinkHelper.m_dwCookie = tmpCookie;
                tmpSinkHelper.m_RequestPasswordDelegate = handler;
                // Storing the sink keeps it referenced, and lets remove find it by its delegate
                // and unadvise it by its cookie.
                this.m_aEventSinkHelpers.Add(tmpSinkHelper);
            }
        }
        
        /// <summary>
        /// Removes at most one sink: the first whose delegate equals handler. An unknown or null
        /// handler changes nothing.
        /// </summary>
        public void remove_RequestPassword(_DDocumentManagerEvents_RequestPasswordEventHandler handler)
        {
            lock (this)
            {
                // The list is null before any add or after the last sink is gone, so there is
                // nothing to remove.
                if ((this.m_aEventSinkHelpers == null))
                {
                    return;
                }
                // Count is read before RemoveAt. The loop breaks right after the removal, so
                // shifted indexes are never read.
                int tmpCount = this.m_aEventSinkHelpers.Count;
                for (int tmpIndex = 0; (tmpIndex < tmpCount); tmpIndex = (tmpIndex + 1))
                {
                    _DDocumentManagerEvents_SinkHelper tmpSinkHelper = ((_DDocumentManagerEvents_SinkHelper)(this.m_aEventSinkHelpers[tmpIndex]));
                    // Delegate Equals compares target and method, so a new delegate for the same
                    // method and instance also matches.
                    if ((((tmpSinkHelper.m_RequestPasswordDelegate != null) 
                                && tmpSinkHelper.m_RequestPasswordDelegate.Equals(handler)) 
                                == true))
                    {
                        this.m_aEventSinkHelpers.RemoveAt(tmpIndex);
                        // Unadvise with the stored cookie disconnects only this sink on the COM
                        // side.
                        this.m_ConnectionPoint.Unadvise(tmpSinkHelper.m_dwCookie);
                        // tmpCount still holds the size before removal, so 1 means the list is now
                        // empty. For example, after two adds, the first remove sees 2 and keeps
                        // the point; the second sees 1 and releases it.
                        if ((tmpCount == 1))
                        {
                            // Releasing and nulling both fields returns the provider to its
                            // starting state, so the next add runs Init and looks up the point
                            // again.
                            System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                            this.m_ConnectionPoint = null;
                            this.m_aEventSinkHelpers = null;
                        }
                        break;
                    }
                }
            }
        }
        
        /// <summary>
        /// The argument is cast at once. An object that does not implement
        /// IConnectionPointContainer throws InvalidCastException here, before any handler can be
        /// added.
        /// </summary>
        public _DDocumentManagerEvents_EventProvider(object connectionPointContainer)
        {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(connectionPointContainer));
        }
        
        /// <summary>
        /// Unadvise runs first, then GC.SuppressFinalize tells the runtime not to call this
        /// object's finalizer.
        /// </summary>
        public void Dispose()
        {
            this.Unadvise();
            System.GC.SuppressFinalize(this);
        }
    }
    
    /// <summary>
    /// With CoClass on a ComImport interface, C# lets new DocumentManager() create a
    /// DocumentManagerClass. Both carry the same Guid.
    /// </summary>
    [CoClass(typeof(DocumentManagerClass))]
    [Guid("013FCD43-C539-11CF-9C96-444553540000")]
    [ComImport()]
    public interface DocumentManager : _DDocumentManager, _DDocumentManagerEvents_Event
    {
    }
    
    /// <summary>
    /// Operations on one leaf. LEAFClass repeats each member with the same dispatch id, including
    /// the gap where id 17 would be.
    /// </summary>
    [TypeLibType(((short)4096))]
    [Guid("57991BE0-C829-11CF-9C96-444553540000")]
    [InterfaceType(((short)2))]
    [ComImport()]
    public interface ILeaf
    {
        
        [DispId(5)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool IsLeaf();
        
        [DispId(6)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int GetInteger([MarshalAs(UnmanagedType.BStr)] string valueName, int defaultValue);
        
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetInteger([MarshalAs(UnmanagedType.BStr)] string valueName, int value);
        
        [DispId(8)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        string GetString([MarshalAs(UnmanagedType.BStr)] string valueName, [MarshalAs(UnmanagedType.BStr)] string defaultValue);
        
        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SetString([MarshalAs(UnmanagedType.BStr)] string valueName, [MarshalAs(UnmanagedType.BStr)] string newValue);
        
        [DispId(10)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void CopyFromFile([MarshalAs(UnmanagedType.BStr)] string filename);
        
        [DispId(11)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void CopyToFile([MarshalAs(UnmanagedType.BStr)] string filename);
        
        [DispId(12)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        string CopyToTempFile([MarshalAs(UnmanagedType.BStr)] string extension);
        
        [DispId(13)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool HasValues();
        
        [DispId(14)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool IsEmpty();
        
        [DispId(15)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void DeleteValue([MarshalAs(UnmanagedType.BStr)] string valueName);
        
        [DispId(16)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Flush();
        
        /// <summary>
        /// Takes the buffer address and its size as two ints.
        /// </summary>
        [DispId(18)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void CopyFromBuffer(int address, int size);
    }
    
    /// <summary>
    /// Collection addressed by name. Item and Add return IDispatch objects, while Remove, Rename
    /// and Resequence return nothing.
    /// </summary>
    [TypeLibType(((short)4096))]
    [Guid("68173344-C5E4-11CF-9C96-444553540000")]
    [InterfaceType(((short)2))]
    [ComImport()]
    public interface INLCollection
    {
        
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        object Item([MarshalAs(UnmanagedType.BStr)] string name);
        
        /// <summary>
        /// deleteExisting is passed as a bool, leaving the handling of an existing entry with that
        /// name to the COM object.
        /// </summary>
        [DispId(6)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        object Add([MarshalAs(UnmanagedType.BStr)] string name, bool deleteExisting);
        
        [DispId(7)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Remove([MarshalAs(UnmanagedType.BStr)] string name);
        
        [DispId(8)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Rename([MarshalAs(UnmanagedType.BStr)] string oldName, [MarshalAs(UnmanagedType.BStr)] string newName);
        
        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Resequence([MarshalAs(UnmanagedType.BStr)] string prefix, [MarshalAs(UnmanagedType.BStr)] string format, int start, int increment);
    }
    
    /// <summary>
    /// Unlike INLCollection, its Item takes an int index and returns a BSTR instead of an object.
    /// </summary>
    [TypeLibType(((short)4096))]
    [Guid("68173342-C5E4-11CF-9C96-444553540000")]
    [InterfaceType(((short)2))]
    [ComImport()]
    public interface INameCollection
    {
        
        [DispId(5)]
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        string Item(int index);
    }
    
    /// <summary>
    /// IsLeaf and Flush appear here too, but under ids 9 and 10 rather than ILeaf's 5 and 16, so
    /// each call uses the id of the interface it is made through.
    /// </summary>
    [TypeLibType(((short)4096))]
    [Guid("24FB8800-C5CF-11CF-9C96-444553540000")]
    [InterfaceType(((short)2))]
    [ComImport()]
    public interface INode
    {
        
        [DispId(8)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void SaveAs([MarshalAs(UnmanagedType.BStr)] string filename);
        
        [DispId(9)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool IsLeaf();
        
        [DispId(10)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Flush();
        
        /// <summary>
        /// Neither AsyncSaveAs nor WaitForAsyncSaveAs waits in .NET code; each interop call returns
        /// when the COM object returns.
        /// </summary>
        [DispId(11)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AsyncSaveAs([MarshalAs(UnmanagedType.BStr)] string filename);
        
        [DispId(12)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void WaitForAsyncSaveAs();
        
        [DispId(13)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool IsReadOnly();
        
        /// <summary>
        /// Returned as IUnknown rather than IDispatch, so callers must query it for the interface
        /// they need. create is passed as a bool.
        /// </summary>
        [DispId(14)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        object GetSummaryInformation(bool create);
        
        /// <summary>
        /// srcNode is marshalled as an IDispatch pointer; a null srcNode goes as a null pointer.
        /// </summary>
        [DispId(15)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Copy([MarshalAs(UnmanagedType.IDispatch)] object srcNode);
        
        [DispId(17)]
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void Close();
    }
    
    /// <summary>
    /// Adds nothing to ILeaf. Through CoClass, new LEAF() creates a LEAFClass, and the two share a
    /// Guid; NAMECOLLECTION and NLCOLLECTION below follow the same pattern.
    /// </summary>
    [CoClass(typeof(LEAFClass))]
    [Guid("57991BE1-C829-11CF-9C96-444553540000")]
    [TypeLibType(((short)2))]
    [ComImport()]
    public interface LEAF : ILeaf
    {
    }
    
    [CoClass(typeof(NAMECOLLECTIONClass))]
    [Guid("68173343-C5E4-11CF-9C96-444553540000")]
    [TypeLibType(((short)2))]
    [ComImport()]
    public interface NAMECOLLECTION : INameCollection
    {
    }
    
    [CoClass(typeof(NLCOLLECTIONClass))]
    [Guid("68173345-C5E4-11CF-9C96-444553540000")]
    [TypeLibType(((short)2))]
    [ComImport()]
    public interface NLCOLLECTION : INLCollection
    {
    }
}
#pragma warning restore 1591
