/*
 * Holds the plumbing that connects managed event handlers to the control's COM connection point.
 * The provider wraps the container it receives, and Init finds the connection point for the events
 * interface and prepares an empty list of sink helpers. Init must run before m_ConnectionPoint or
 * m_aEventSinkHelpers is used; until then both are null.
 */
using System;
using System.Reflection;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Collections;
namespace IMAGEPROCESSORLib
{
	[ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class _DImageProcessorEvents_SinkHelper : _DImageProcessorEvents
	{
		/// <summary>
		/// This is public so the provider can keep a per-sink value on each helper; the constructor
		/// sets it to zero.
		/// </summary>
		public int m_dwCookie;

		internal _DImageProcessorEvents_SinkHelper()
		{
			m_dwCookie = 0;
		}
	}

	internal sealed partial class _DImageProcessorEvents_EventProvider : _DImageProcessorEvents_Event, IDisposable
	{
		private IConnectionPointContainer m_ConnectionPointContainer;

		private ArrayList m_aEventSinkHelpers;

		private IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// The Guid built from this byte array names the outgoing events interface that
		/// FindConnectionPoint searches for.
		/// </summary>
		private void Init()
		{
			IConnectionPoint connectionPoint = null;
			Guid guid = new Guid(new byte[]
			{
				194,
				49,
				92,
				32,
				59,
				17,
				208,
				17,
				156,
				150,
				68,
				69,
				83,
				84,
				0,
				0
			});
			this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
			this.m_ConnectionPoint = (IConnectionPoint)connectionPoint;
			this.m_aEventSinkHelpers = new ArrayList();
		}

		/// <summary>
		/// The cast throws InvalidCastException if pContainer does not implement
		/// IConnectionPointContainer. The constructor does not call Init.
		/// </summary>
		public _DImageProcessorEvents_EventProvider(object pContainer)
		{
			this.m_ConnectionPointContainer = (IConnectionPointContainer)pContainer;
		}

		/// <summary>
		/// Runs Finalize through reflection, then calls SuppressFinalize so the garbage collector
		/// does not finalize the object a second time.
		/// </summary>
		public void Dispose()
		{
			typeof(_DImageProcessorEvents_EventProvider).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
			GC.SuppressFinalize(this);
		}
	}
}
