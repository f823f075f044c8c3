/*
 * Declares the managed COM wrappers for a Registry control and its key objects. Calls on the
 * _DRegistry and IKey dispatch interfaces go through IDispatch by DispId. The extern members of
 * RegistryClass and keyClass are forwarded by the runtime to the COM object. Because of the
 * CoClass attribute on Registry and key, `new Registry()` creates a RegistryClass. For events, the
 * provider stores a connection point container in its constructor, and Init then finds the
 * connection point and starts a sink list. Unadvise, reached from Dispose or the destructor, ends
 * each sink's connection and releases the point.
 */
using System;
using System.Runtime.InteropServices;

namespace REGISTRYLib
{
	/// <summary>
	/// COM sees only _DRegistryEvents through this helper, which has no members, so the helper
	/// carries nothing but its connection cookie.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class _DRegistryEvents_SinkHelper : _DRegistryEvents
	{
		/// <summary>
		/// Unadvise hands this value back to IConnectionPoint.Unadvise to end this sink's
		/// connection; it is 0 until something sets it.
		/// </summary>
		public int m_dwCookie;

		internal _DRegistryEvents_SinkHelper()
		{
			m_dwCookie = 0;
		}
	}

	internal sealed partial class _DRegistryEvents_EventProvider : _DRegistryEvents_Event, IDisposable
	{
		/// <summary>
		/// This is set once by the constructor and read only by Init.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Unadvise walks this list, then nulls it together with the connection point.
		/// </summary>
		private System.Collections.ArrayList m_aEventSinkHelpers;
		/// <summary>
		/// This is null before Init and after Unadvise; the null makes any later Unadvise return at
		/// once.
		/// </summary>
		private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
		/// <summary>
		/// If FindConnectionPoint reports a failing HRESULT, it surfaces as an exception, and
		/// neither field is assigned.
		/// </summary>
		private void Init()
		{
			System.Runtime.InteropServices.ComTypes.IConnectionPoint tempConnectionPoint = null;
			// The Guid(byte[]) constructor throws ArgumentException unless it gets exactly 16
			// bytes.
			Guid tmp = new Guid(new byte[] { 0x42, 0x15, 0xfb, 0x24, 0x9d, 0x5c, 0xd0, 0x11, 0x9c, 0x96, 0x44, 0x45, 0x53, 0x54, 0x0, 0x0 });
			m_ConnectionPointContainer.FindConnectionPoint(ref tmp, out tempConnectionPoint);
			m_ConnectionPoint = (System.Runtime.InteropServices.ComTypes.IConnectionPoint)tempConnectionPoint;
			m_aEventSinkHelpers = new System.Collections.ArrayList();
		}

		/// <summary>
		/// A non-container object fails here with InvalidCastException; no connection point is
		/// looked up until Init.
		/// </summary>
		public _DRegistryEvents_EventProvider(object ConnectionPointContainer_Renamed)
		{
			m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)ConnectionPointContainer_Renamed;
		}

		/// <summary>
		/// The finalizer is suppressed only after Unadvise has already released the point.
		/// </summary>
		public void Dispose()
		{
			Unadvise();
			GC.SuppressFinalize(this);
		}
	}

	/// <summary>
	/// The C# indexer is exposed as IntValue (DispId 8), so `k["n"]` gets or sets the int stored
	/// under the name "n".
	/// </summary>
	[ComImport, Guid("24FB1548-5C9D-11D0-9C96-444553540000"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
	public interface IKey
	{

		[DispId(8)]
		[System.Runtime.CompilerServices.IndexerName("IntValue")]
		int this[[MarshalAs(UnmanagedType.BStr)] string name] { get; set; }
		/// <summary>
		/// UnmanagedType.Struct marshals the object as a VARIANT, and the getter and setter share
		/// DispId 9 as the property's get and put.
		/// </summary>
		[DispId(9)]
		[return: MarshalAs(UnmanagedType.Struct)]
		object get_BinValue([MarshalAs(UnmanagedType.BStr)] string name);
		[DispId(9)]
		void set_BinValue([MarshalAs(UnmanagedType.BStr)] string name,
			[MarshalAs(UnmanagedType.Struct)] object p1);
		/// <summary>
		/// String value by name (DispId 7, the gap before IntValue), in the same get_/set_ form as
		/// BinValue; C# gives a type one parameterized property only, and IntValue has it.
		/// </summary>
		[DispId(7)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string get_Value([MarshalAs(UnmanagedType.BStr)] string name);
		[DispId(7)]
		void set_Value([MarshalAs(UnmanagedType.BStr)] string name,
			[MarshalAs(UnmanagedType.BStr)] string p1);
		/// <summary>
		/// Source is another key object, passed as IDispatch.
		/// </summary>
		[DispId(3)]
		bool Copy([MarshalAs(UnmanagedType.IDispatch)] object source);
		[DispId(4)]
		int GetValueType([MarshalAs(UnmanagedType.BStr)] string name);
		[DispId(5)]
		bool DeleteValue([MarshalAs(UnmanagedType.BStr)] string valueName);
		[DispId(6)]
		bool DeleteSubKey([MarshalAs(UnmanagedType.BStr)] string subKeyName);
	}

	[ComImport, Guid("24FB1541-5C9D-11D0-9C96-444553540000"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	public interface _DRegistry
	{
		/// <summary>
		/// The HKEY_CURRENT_USER and HKEY_LOCAL_MACHINE root keys (DispIds 1 and 2, free before Open).
		/// </summary>
		[DispId(1)]
		key CU { [return: MarshalAs(UnmanagedType.IDispatch)] get; }

		[DispId(2)]
		key LM { [return: MarshalAs(UnmanagedType.IDispatch)] get; }

		/// <summary>
		/// Open and Create take a parent key object, such as CU or LM, plus a path. They return the
		/// key as a plain object, which callers cast to key.
		/// </summary>
		[DispId(3)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object Open([MarshalAs(UnmanagedType.IDispatch)] object key, [MarshalAs(UnmanagedType.BStr)] string path);

		[DispId(4)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object Create([MarshalAs(UnmanagedType.IDispatch)] object key, [MarshalAs(UnmanagedType.BStr)] string path);

		[DispId(6)]
		bool IsOpenable([MarshalAs(UnmanagedType.IDispatch)] object key, [MarshalAs(UnmanagedType.BStr)] string path);

		/// <summary>
		/// DispId -552 is the standard dispatch ID for an about box.
		/// </summary>
		[DispId(-552)]
		void AboutBox();
	}

	/// <summary>
	/// The ComSourceInterfaces string lists its source interfaces with null separators. FLicensed
	/// marks the control as possibly needing a license at creation.
	/// </summary>
	[ComImport, Guid("24FB1543-5C9D-11D0-9C96-444553540000"), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("REGISTRYLib._DRegistryEvents\0\0"), TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)]
	public class RegistryClass : _DRegistry, Registry, _DRegistryEvents_Event
	{
		[DispId(1)]
		public virtual extern key CU { [return: MarshalAs(UnmanagedType.IDispatch)] get; }

		[DispId(2)]
		public virtual extern key LM { [return: MarshalAs(UnmanagedType.IDispatch)] get; }

		[DispId(3)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Open([MarshalAs(UnmanagedType.IDispatch)] object key, [MarshalAs(UnmanagedType.BStr)] string path);

		[DispId(4)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		public virtual extern object Create([MarshalAs(UnmanagedType.IDispatch)] object key, [MarshalAs(UnmanagedType.BStr)] string path);

		[DispId(6)]
		public virtual extern bool IsOpenable([MarshalAs(UnmanagedType.IDispatch)] object key, [MarshalAs(UnmanagedType.BStr)] string path);

		[DispId(-552)]
		public virtual extern void AboutBox();
	}

	/// <summary>
	/// Each extern member has no body; the runtime routes the call to the COM key object.
	/// </summary>
	[ComImport, Guid("24FB1549-5C9D-11D0-9C96-444553540000"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class keyClass : IKey, key
	{
		[DispId(8)]
		[System.Runtime.CompilerServices.IndexerName("IntValue")]
		public virtual extern int this[[MarshalAs(UnmanagedType.BStr)] string name] { get; set; }

		[DispId(9)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object get_BinValue([MarshalAs(UnmanagedType.BStr)] string name);

		[DispId(9)]
		public virtual extern void set_BinValue([MarshalAs(UnmanagedType.BStr)] string name,
			[MarshalAs(UnmanagedType.Struct)] object p1);

		[DispId(7)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_Value([MarshalAs(UnmanagedType.BStr)] string name);

		[DispId(7)]
		public virtual extern void set_Value([MarshalAs(UnmanagedType.BStr)] string name,
			[MarshalAs(UnmanagedType.BStr)] string p1);

		[DispId(3)]
		public virtual extern bool Copy([MarshalAs(UnmanagedType.IDispatch)] object source);

		[DispId(4)]
		public virtual extern int GetValueType([MarshalAs(UnmanagedType.BStr)] string name);

		[DispId(5)]
		public virtual extern bool DeleteValue([MarshalAs(UnmanagedType.BStr)] string valueName);

		[DispId(6)]
		public virtual extern bool DeleteSubKey([MarshalAs(UnmanagedType.BStr)] string subKeyName);
	}

	/// <summary>
	/// This shares _DRegistry's GUID, so it names the same interface, and it adds the event
	/// binding.
	/// </summary>
	[ComImport, Guid("24FB1541-5C9D-11D0-9C96-444553540000"), CoClass(typeof(RegistryClass))]
	public interface Registry : _DRegistry, _DRegistryEvents_Event
	{
	}

	[ComImport, Guid("24FB1548-5C9D-11D0-9C96-444553540000"), CoClass(typeof(keyClass))]
	public interface key : IKey
	{
	}

	/// <summary>
	/// Outgoing interface of the Registry control; no caller handles any of its events.
	/// </summary>
	[ComImport, Guid("24FB1542-5C9D-11D0-9C96-444553540000"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	public interface _DRegistryEvents
	{
	}

	/// <summary>
	/// This links the empty source interface to _DRegistryEvents_EventProvider.
	/// </summary>
	[ComEventInterface(typeof(_DRegistryEvents), typeof(_DRegistryEvents_EventProvider)), ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden)]
	public interface _DRegistryEvents_Event
	{
	}

	internal sealed partial class _DRegistryEvents_EventProvider
	{
		/// <summary>
		/// tlbimp's Finalize override, which C# spells as a destructor: unadvises every sink still
		/// connected and releases the connection point.
		/// </summary>
		~_DRegistryEvents_EventProvider()
		{
			Unadvise();
		}

		/// <summary>
		/// The lock keeps a Dispose call and the finalizer from releasing the same connection point
		/// twice.
		/// </summary>
		private void Unadvise()
		{
			lock (this)
			{
				if (m_ConnectionPoint == null) return;
				foreach (_DRegistryEvents_SinkHelper eventSink in m_aEventSinkHelpers)
					m_ConnectionPoint.Unadvise(eventSink.m_dwCookie);
				// ReleaseComObject drops the runtime wrapper's reference before the field is
				// cleared.
				Marshal.ReleaseComObject(m_ConnectionPoint);
				m_ConnectionPoint = null;
				m_aEventSinkHelpers = null;
			}
		}
	}
}
