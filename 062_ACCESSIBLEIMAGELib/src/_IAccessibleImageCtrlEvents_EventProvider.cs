/*
 * Bridges COM connection-point events to .NET events: each event property subscribes a handler by
 * creating a sink helper, registering it with the control's connection point through Advise, and
 * keeping it in a list together with the cookie Advise returned. The connection point is not
 * looked up in the constructor but lazily by Init on the first add, and every add and remove
 * shares that one connection point and helper list. A remove finds the helper holding an equal
 * delegate and unregisters it with Unadvise. When that helper was the last one of any event, the
 * remove also releases the connection point and clears both fields, so a later add starts over.
 * All accessors are synchronized on the provider instance, and Dispose hands teardown to Unadvise
 * before suppressing finalization.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace ACCESSIBLEIMAGELib;

[EditorBrowsable(EditorBrowsableState.Never)]
internal sealed partial class _IAccessibleImageCtrlEvents_EventProvider : _IAccessibleImageCtrlEvents_Event, IDisposable
{
	/// <summary>
	/// Set once by the constructor from the object passed in; Init asks it for the connection
	/// point, and nothing here replaces it afterwards.
	/// </summary>
	private IConnectionPointContainer m_ConnectionPointContainer;

	/// <summary>
	/// Holds one sink helper per successful add across all event kinds, in subscription order. It
	/// is null before the first add and again after the last helper is removed, and the remove
	/// accessors test for that null to detect that nothing is subscribed.
	/// </summary>
	private ArrayList m_aEventSinkHelpers;

	/// <summary>
	/// The single connection point shared by every event; null means not yet initialized or already
	/// released, and the add accessors use that null to trigger Init.
	/// </summary>
	private IConnectionPoint m_ConnectionPoint;

	/// <summary>
	/// Looks up the connection point for the event interface identified by the GUID below and
	/// starts an empty helper list. It is called only from the add accessors when m_ConnectionPoint
	/// is null, so the lookup happens on first subscription rather than at construction; after the
	/// last remove it runs again and obtains a fresh connection point.
	/// </summary>
	private void Init()
	{
		IConnectionPoint ppCP = null;
		// The interface identifier is built from 16 raw bytes in the layout the Guid(byte[])
		// constructor expects; the connection point returned is the one for that interface.
		Guid riid = new Guid(new byte[16]
		{
			201, 104, 171, 87, 66, 112, 67, 67, 160, 61,
			97, 161, 12, 6, 36, 198
		});
		// The ComTypes declaration turns a failing HRESULT into an exception, which propagates out
		// of the add accessor before the list is created and leaves m_ConnectionPoint null, so the
		// next add tries the lookup again.
		m_ConnectionPointContainer.FindConnectionPoint(ref riid, out ppCP);
		m_ConnectionPoint = ppCP;
		// Created only after the lookup succeeds; a re-Init after release starts with an empty
		// list, since the old one was already discarded.
		m_aEventSinkHelpers = new ArrayList();
	}

	/// <summary>
	/// Every event below follows this same pattern and differs only in which delegate field of the
	/// sink helper it sets and compares; this one is keyed on m_SpeechStoppedDelegate.
	/// </summary>
	public event _IAccessibleImageCtrlEvents_SpeechStoppedEventHandler SpeechStopped
	{
		// Synchronized locks on this provider instance, so an add on one event and a remove on
		// another cannot interleave while they touch the shared list and connection point.
		[MethodImpl(MethodImplOptions.Synchronized)]
		add
		{
			// True on the very first add and again after the last handler of any event has been
			// removed.
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			// Each subscription gets its own sink and its own Advise connection, so two handlers
			// on the same event mean two callbacks registered with the control.
			_IAccessibleImageCtrlEvents_SinkHelper obj = new _IAccessibleImageCtrlEvents_SinkHelper();
			int pdwCookie = 0;
			// Advise runs before the helper is stored, so if it throws the list is left unchanged;
			// the cookie it returns is the only key Unadvise accepts later.
			m_ConnectionPoint.Advise(obj, out pdwCookie);
			obj.m_dwCookie = pdwCookie;
			// Only this event's delegate field is set on the new helper, which is how remove later
			// recognizes which helpers belong to this event.
			obj.m_SpeechStoppedDelegate = value;
			m_aEventSinkHelpers.Add(obj);
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		remove
		{
			// A null list means no add has succeeded since construction or since the last helper
			// was removed, so removing is a no-op.
			if (m_aEventSinkHelpers == null)
			{
				return;
			}
			// Count is captured before any removal and counts helpers of all events, not just this
			// one.
			int count = m_aEventSinkHelpers.Count;
			int num = 0;
			// The guard plus do-while behaves like a for loop over indexes 0 to count-1; a list
			// that exists but is empty, as after an Init whose Advise threw, skips it.
			if (num < count)
			{
				checked
				{
					do
					{
						_IAccessibleImageCtrlEvents_SinkHelper obj = (_IAccessibleImageCtrlEvents_SinkHelper)m_aEventSinkHelpers[num];
						// Matching uses Delegate.Equals, so a handler matches when it has the same
						// target and method as the one added, and helpers for other events have a
						// null field here and are skipped. Example: with helpers [MouseDown h1,
						// SpeechStopped h2], removing h2 skips index 0 and matches index 1.
						if (obj.m_SpeechStoppedDelegate != null && obj.m_SpeechStoppedDelegate.Equals(value))
						{
							// The helper leaves the list before Unadvise runs, so if Unadvise
							// throws the helper is already gone and its cookie is not retried.
							m_aEventSinkHelpers.RemoveAt(num);
							m_ConnectionPoint.Unadvise(obj.m_dwCookie);
							// count is the size before RemoveAt, so count <= 1 means the list has
							// just become empty. Example: with three helpers count is 3 and the
							// connection point is kept; with one, count is 1 and everything is
							// released.
							if (count <= 1)
							{
								// Releasing the runtime callable wrapper and nulling both fields
								// returns the provider to its initial state, so the next add calls
								// Init again.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							// Only the first match is removed; a handler added twice needs two
							// removes, each unadvising one cookie.
							break;
						}
						// checked makes num++ throw on overflow, though num always stays below
						// count here.
						num++;
					}
					while (num < count);
				}
			}
		}
	}

	/// <summary>
	/// Keyed on m_MouseDownDelegate; its helpers share the list and connection point with every
	/// other event, so removing a MouseDown handler releases the connection point only when no
	/// handler of any event remains.
	/// </summary>
	public event _IAccessibleImageCtrlEvents_MouseDownEventHandler MouseDown
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		add
		{
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			_IAccessibleImageCtrlEvents_SinkHelper obj = new _IAccessibleImageCtrlEvents_SinkHelper();
			int pdwCookie = 0;
			m_ConnectionPoint.Advise(obj, out pdwCookie);
			obj.m_dwCookie = pdwCookie;
			obj.m_MouseDownDelegate = value;
			m_aEventSinkHelpers.Add(obj);
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		remove
		{
			if (m_aEventSinkHelpers == null)
			{
				return;
			}
			int count = m_aEventSinkHelpers.Count;
			int num = 0;
			if (num < count)
			{
				checked
				{
					do
					{
						_IAccessibleImageCtrlEvents_SinkHelper obj = (_IAccessibleImageCtrlEvents_SinkHelper)m_aEventSinkHelpers[num];
						// A handler that is also subscribed to another event sits in a separate
						// helper, so removing it here leaves that other subscription in place.
						if (obj.m_MouseDownDelegate != null && obj.m_MouseDownDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(num);
							m_ConnectionPoint.Unadvise(obj.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						num++;
					}
					while (num < count);
				}
			}
		}
	}

	/// <summary>
	/// Keyed on m_MouseDownImageDelegate; removing a handler that was never added walks the whole
	/// list, finds no match and changes nothing, even though the list still holds helpers.
	/// </summary>
	public event _IAccessibleImageCtrlEvents_MouseDownImageEventHandler MouseDownImage
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		add
		{
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			_IAccessibleImageCtrlEvents_SinkHelper obj = new _IAccessibleImageCtrlEvents_SinkHelper();
			int pdwCookie = 0;
			// A null value is still advised and stored, but that helper can never be matched by
			// remove, because the match requires a non-null field.
			m_ConnectionPoint.Advise(obj, out pdwCookie);
			obj.m_dwCookie = pdwCookie;
			obj.m_MouseDownImageDelegate = value;
			m_aEventSinkHelpers.Add(obj);
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		remove
		{
			if (m_aEventSinkHelpers == null)
			{
				return;
			}
			int count = m_aEventSinkHelpers.Count;
			int num = 0;
			if (num < count)
			{
				checked
				{
					do
					{
						_IAccessibleImageCtrlEvents_SinkHelper obj = (_IAccessibleImageCtrlEvents_SinkHelper)m_aEventSinkHelpers[num];
						if (obj.m_MouseDownImageDelegate != null && obj.m_MouseDownImageDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(num);
							m_ConnectionPoint.Unadvise(obj.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						num++;
					}
					while (num < count);
				}
			}
		}
	}

	/// <summary>
	/// Keyed on m_AnnotationEventDelegate; as with every event here, the provider never invokes the
	/// delegate itself but hands it to the sink helper registered with the connection point.
	/// </summary>
	public event _IAccessibleImageCtrlEvents_AnnotationEventEventHandler AnnotationEvent
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		add
		{
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			_IAccessibleImageCtrlEvents_SinkHelper obj = new _IAccessibleImageCtrlEvents_SinkHelper();
			int pdwCookie = 0;
			m_ConnectionPoint.Advise(obj, out pdwCookie);
			obj.m_dwCookie = pdwCookie;
			obj.m_AnnotationEventDelegate = value;
			m_aEventSinkHelpers.Add(obj);
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		remove
		{
			if (m_aEventSinkHelpers == null)
			{
				return;
			}
			int count = m_aEventSinkHelpers.Count;
			int num = 0;
			if (num < count)
			{
				checked
				{
					do
					{
						_IAccessibleImageCtrlEvents_SinkHelper obj = (_IAccessibleImageCtrlEvents_SinkHelper)m_aEventSinkHelpers[num];
						if (obj.m_AnnotationEventDelegate != null && obj.m_AnnotationEventDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(num);
							m_ConnectionPoint.Unadvise(obj.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						num++;
					}
					while (num < count);
				}
			}
		}
	}

	/// <summary>
	/// Keyed on m_MouseUpDelegate; adds and removes may come in any order across events, because
	/// only the total helper count decides when the connection point is released.
	/// </summary>
	public event _IAccessibleImageCtrlEvents_MouseUpEventHandler MouseUp
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		add
		{
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			_IAccessibleImageCtrlEvents_SinkHelper obj = new _IAccessibleImageCtrlEvents_SinkHelper();
			int pdwCookie = 0;
			m_ConnectionPoint.Advise(obj, out pdwCookie);
			obj.m_dwCookie = pdwCookie;
			obj.m_MouseUpDelegate = value;
			m_aEventSinkHelpers.Add(obj);
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		remove
		{
			if (m_aEventSinkHelpers == null)
			{
				return;
			}
			int count = m_aEventSinkHelpers.Count;
			int num = 0;
			if (num < count)
			{
				checked
				{
					do
					{
						_IAccessibleImageCtrlEvents_SinkHelper obj = (_IAccessibleImageCtrlEvents_SinkHelper)m_aEventSinkHelpers[num];
						if (obj.m_MouseUpDelegate != null && obj.m_MouseUpDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(num);
							m_ConnectionPoint.Unadvise(obj.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						num++;
					}
					while (num < count);
				}
			}
		}
	}

	/// <summary>
	/// Keyed on m_MouseUpImageDelegate; removal needs a delegate that Equals the one added, such as
	/// the same instance kept in a variable.
	/// </summary>
	public event _IAccessibleImageCtrlEvents_MouseUpImageEventHandler MouseUpImage
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		add
		{
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			_IAccessibleImageCtrlEvents_SinkHelper obj = new _IAccessibleImageCtrlEvents_SinkHelper();
			int pdwCookie = 0;
			m_ConnectionPoint.Advise(obj, out pdwCookie);
			obj.m_dwCookie = pdwCookie;
			obj.m_MouseUpImageDelegate = value;
			m_aEventSinkHelpers.Add(obj);
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		remove
		{
			if (m_aEventSinkHelpers == null)
			{
				return;
			}
			int count = m_aEventSinkHelpers.Count;
			int num = 0;
			if (num < count)
			{
				checked
				{
					do
					{
						_IAccessibleImageCtrlEvents_SinkHelper obj = (_IAccessibleImageCtrlEvents_SinkHelper)m_aEventSinkHelpers[num];
						if (obj.m_MouseUpImageDelegate != null && obj.m_MouseUpImageDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(num);
							m_ConnectionPoint.Unadvise(obj.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						num++;
					}
					while (num < count);
				}
			}
		}
	}

	/// <summary>
	/// Keyed on m_DraggingStartedDelegate; every add calls Advise even when the same handler is
	/// already subscribed, so duplicates produce duplicate registrations.
	/// </summary>
	public event _IAccessibleImageCtrlEvents_DraggingStartedEventHandler DraggingStarted
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		add
		{
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			_IAccessibleImageCtrlEvents_SinkHelper obj = new _IAccessibleImageCtrlEvents_SinkHelper();
			int pdwCookie = 0;
			m_ConnectionPoint.Advise(obj, out pdwCookie);
			obj.m_dwCookie = pdwCookie;
			obj.m_DraggingStartedDelegate = value;
			m_aEventSinkHelpers.Add(obj);
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		remove
		{
			if (m_aEventSinkHelpers == null)
			{
				return;
			}
			int count = m_aEventSinkHelpers.Count;
			int num = 0;
			if (num < count)
			{
				checked
				{
					do
					{
						_IAccessibleImageCtrlEvents_SinkHelper obj = (_IAccessibleImageCtrlEvents_SinkHelper)m_aEventSinkHelpers[num];
						if (obj.m_DraggingStartedDelegate != null && obj.m_DraggingStartedDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(num);
							m_ConnectionPoint.Unadvise(obj.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						num++;
					}
					while (num < count);
				}
			}
		}
	}

	/// <summary>
	/// Keyed on m_DraggingStoppedDelegate. Example of the release rule: with one DraggingStopped
	/// helper left, removing it sees count 1, unadvises its cookie, releases the connection point
	/// and sets the list to null.
	/// </summary>
	public event _IAccessibleImageCtrlEvents_DraggingStoppedEventHandler DraggingStopped
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		add
		{
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			_IAccessibleImageCtrlEvents_SinkHelper obj = new _IAccessibleImageCtrlEvents_SinkHelper();
			int pdwCookie = 0;
			m_ConnectionPoint.Advise(obj, out pdwCookie);
			obj.m_dwCookie = pdwCookie;
			obj.m_DraggingStoppedDelegate = value;
			m_aEventSinkHelpers.Add(obj);
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		remove
		{
			if (m_aEventSinkHelpers == null)
			{
				return;
			}
			int count = m_aEventSinkHelpers.Count;
			int num = 0;
			if (num < count)
			{
				checked
				{
					do
					{
						_IAccessibleImageCtrlEvents_SinkHelper obj = (_IAccessibleImageCtrlEvents_SinkHelper)m_aEventSinkHelpers[num];
						if (obj.m_DraggingStoppedDelegate != null && obj.m_DraggingStoppedDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(num);
							m_ConnectionPoint.Unadvise(obj.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						num++;
					}
					while (num < count);
				}
			}
		}
	}

	/// <summary>
	/// Keyed on m_WriteToMagniReaderPageAsyncDoneDelegate; the add fails without storing anything
	/// if the connection point lookup or Advise throws.
	/// </summary>
	public event _IAccessibleImageCtrlEvents_WriteToMagniReaderPageAsyncDoneEventHandler WriteToMagniReaderPageAsyncDone
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		add
		{
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			_IAccessibleImageCtrlEvents_SinkHelper obj = new _IAccessibleImageCtrlEvents_SinkHelper();
			int pdwCookie = 0;
			m_ConnectionPoint.Advise(obj, out pdwCookie);
			obj.m_dwCookie = pdwCookie;
			obj.m_WriteToMagniReaderPageAsyncDoneDelegate = value;
			m_aEventSinkHelpers.Add(obj);
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		remove
		{
			if (m_aEventSinkHelpers == null)
			{
				return;
			}
			int count = m_aEventSinkHelpers.Count;
			int num = 0;
			if (num < count)
			{
				checked
				{
					do
					{
						_IAccessibleImageCtrlEvents_SinkHelper obj = (_IAccessibleImageCtrlEvents_SinkHelper)m_aEventSinkHelpers[num];
						if (obj.m_WriteToMagniReaderPageAsyncDoneDelegate != null && obj.m_WriteToMagniReaderPageAsyncDoneDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(num);
							m_ConnectionPoint.Unadvise(obj.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						num++;
					}
					while (num < count);
				}
			}
		}
	}

	/// <summary>
	/// Keyed on m_MouseMoveDelegate; adds append at the end of the list and removes scan from index
	/// 0, so the earliest matching subscription is the one removed.
	/// </summary>
	public event _IAccessibleImageCtrlEvents_MouseMoveEventHandler MouseMove
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		add
		{
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			_IAccessibleImageCtrlEvents_SinkHelper obj = new _IAccessibleImageCtrlEvents_SinkHelper();
			int pdwCookie = 0;
			m_ConnectionPoint.Advise(obj, out pdwCookie);
			obj.m_dwCookie = pdwCookie;
			obj.m_MouseMoveDelegate = value;
			m_aEventSinkHelpers.Add(obj);
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		remove
		{
			if (m_aEventSinkHelpers == null)
			{
				return;
			}
			int count = m_aEventSinkHelpers.Count;
			int num = 0;
			if (num < count)
			{
				checked
				{
					do
					{
						_IAccessibleImageCtrlEvents_SinkHelper obj = (_IAccessibleImageCtrlEvents_SinkHelper)m_aEventSinkHelpers[num];
						if (obj.m_MouseMoveDelegate != null && obj.m_MouseMoveDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(num);
							m_ConnectionPoint.Unadvise(obj.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						num++;
					}
					while (num < count);
				}
			}
		}
	}

	/// <summary>
	/// Keyed on m_MouseMoveImageDelegate; RemoveAt shifts later helpers down one index, which does
	/// not disturb the scan because the loop stops right after the removal.
	/// </summary>
	public event _IAccessibleImageCtrlEvents_MouseMoveImageEventHandler MouseMoveImage
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		add
		{
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			_IAccessibleImageCtrlEvents_SinkHelper obj = new _IAccessibleImageCtrlEvents_SinkHelper();
			int pdwCookie = 0;
			m_ConnectionPoint.Advise(obj, out pdwCookie);
			obj.m_dwCookie = pdwCookie;
			obj.m_MouseMoveImageDelegate = value;
			m_aEventSinkHelpers.Add(obj);
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		remove
		{
			if (m_aEventSinkHelpers == null)
			{
				return;
			}
			int count = m_aEventSinkHelpers.Count;
			int num = 0;
			if (num < count)
			{
				checked
				{
					do
					{
						_IAccessibleImageCtrlEvents_SinkHelper obj = (_IAccessibleImageCtrlEvents_SinkHelper)m_aEventSinkHelpers[num];
						if (obj.m_MouseMoveImageDelegate != null && obj.m_MouseMoveImageDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(num);
							m_ConnectionPoint.Unadvise(obj.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						num++;
					}
					while (num < count);
				}
			}
		}
	}

	/// <summary>
	/// Keyed on m_AnnotationClickedDelegate; the cookie stored on the helper, not the delegate, is
	/// what identifies this subscription to the control when it is unadvised.
	/// </summary>
	public event _IAccessibleImageCtrlEvents_AnnotationClickedEventHandler AnnotationClicked
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		add
		{
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			_IAccessibleImageCtrlEvents_SinkHelper obj = new _IAccessibleImageCtrlEvents_SinkHelper();
			int pdwCookie = 0;
			m_ConnectionPoint.Advise(obj, out pdwCookie);
			obj.m_dwCookie = pdwCookie;
			obj.m_AnnotationClickedDelegate = value;
			m_aEventSinkHelpers.Add(obj);
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		remove
		{
			if (m_aEventSinkHelpers == null)
			{
				return;
			}
			int count = m_aEventSinkHelpers.Count;
			int num = 0;
			if (num < count)
			{
				checked
				{
					do
					{
						_IAccessibleImageCtrlEvents_SinkHelper obj = (_IAccessibleImageCtrlEvents_SinkHelper)m_aEventSinkHelpers[num];
						if (obj.m_AnnotationClickedDelegate != null && obj.m_AnnotationClickedDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(num);
							m_ConnectionPoint.Unadvise(obj.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						num++;
					}
					while (num < count);
				}
			}
		}
	}

	/// <summary>
	/// Keyed on m_DoubleClickDelegate; the scan is linear, so each remove takes time proportional
	/// to the number of handlers across all events.
	/// </summary>
	public event _IAccessibleImageCtrlEvents_DoubleClickEventHandler DoubleClick
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		add
		{
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			_IAccessibleImageCtrlEvents_SinkHelper obj = new _IAccessibleImageCtrlEvents_SinkHelper();
			int pdwCookie = 0;
			m_ConnectionPoint.Advise(obj, out pdwCookie);
			obj.m_dwCookie = pdwCookie;
			obj.m_DoubleClickDelegate = value;
			m_aEventSinkHelpers.Add(obj);
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		remove
		{
			if (m_aEventSinkHelpers == null)
			{
				return;
			}
			int count = m_aEventSinkHelpers.Count;
			int num = 0;
			if (num < count)
			{
				checked
				{
					do
					{
						_IAccessibleImageCtrlEvents_SinkHelper obj = (_IAccessibleImageCtrlEvents_SinkHelper)m_aEventSinkHelpers[num];
						if (obj.m_DoubleClickDelegate != null && obj.m_DoubleClickDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(num);
							m_ConnectionPoint.Unadvise(obj.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						num++;
					}
					while (num < count);
				}
			}
		}
	}

	/// <summary>
	/// Keyed on m_DoubleClickImageDelegate; a handler that was only added to MouseDown or
	/// DoubleClick is not found here, because only this field is compared.
	/// </summary>
	public event _IAccessibleImageCtrlEvents_DoubleClickImageEventHandler DoubleClickImage
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		add
		{
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			_IAccessibleImageCtrlEvents_SinkHelper obj = new _IAccessibleImageCtrlEvents_SinkHelper();
			int pdwCookie = 0;
			m_ConnectionPoint.Advise(obj, out pdwCookie);
			obj.m_dwCookie = pdwCookie;
			obj.m_DoubleClickImageDelegate = value;
			m_aEventSinkHelpers.Add(obj);
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		remove
		{
			if (m_aEventSinkHelpers == null)
			{
				return;
			}
			int count = m_aEventSinkHelpers.Count;
			int num = 0;
			if (num < count)
			{
				checked
				{
					do
					{
						_IAccessibleImageCtrlEvents_SinkHelper obj = (_IAccessibleImageCtrlEvents_SinkHelper)m_aEventSinkHelpers[num];
						if (obj.m_DoubleClickImageDelegate != null && obj.m_DoubleClickImageDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(num);
							m_ConnectionPoint.Unadvise(obj.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						num++;
					}
					while (num < count);
				}
			}
		}
	}

	/// <summary>
	/// Keyed on m_RenderAsyncDoneDelegate; once the provider is back in its initial state, adding a
	/// handler here repeats the connection point lookup through Init.
	/// </summary>
	public event _IAccessibleImageCtrlEvents_RenderAsyncDoneEventHandler RenderAsyncDone
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		add
		{
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			_IAccessibleImageCtrlEvents_SinkHelper obj = new _IAccessibleImageCtrlEvents_SinkHelper();
			int pdwCookie = 0;
			m_ConnectionPoint.Advise(obj, out pdwCookie);
			obj.m_dwCookie = pdwCookie;
			obj.m_RenderAsyncDoneDelegate = value;
			m_aEventSinkHelpers.Add(obj);
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		remove
		{
			if (m_aEventSinkHelpers == null)
			{
				return;
			}
			int count = m_aEventSinkHelpers.Count;
			int num = 0;
			if (num < count)
			{
				checked
				{
					do
					{
						_IAccessibleImageCtrlEvents_SinkHelper obj = (_IAccessibleImageCtrlEvents_SinkHelper)m_aEventSinkHelpers[num];
						if (obj.m_RenderAsyncDoneDelegate != null && obj.m_RenderAsyncDoneDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(num);
							m_ConnectionPoint.Unadvise(obj.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						num++;
					}
					while (num < count);
				}
			}
		}
	}

	/// <summary>
	/// Keyed on m_OriginChangedDelegate; the cast to the helper type in remove relies on the list
	/// holding only helpers, which the add accessors are the only code here to insert.
	/// </summary>
	public event _IAccessibleImageCtrlEvents_OriginChangedEventHandler OriginChanged
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		add
		{
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			_IAccessibleImageCtrlEvents_SinkHelper obj = new _IAccessibleImageCtrlEvents_SinkHelper();
			int pdwCookie = 0;
			m_ConnectionPoint.Advise(obj, out pdwCookie);
			obj.m_dwCookie = pdwCookie;
			obj.m_OriginChangedDelegate = value;
			m_aEventSinkHelpers.Add(obj);
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		remove
		{
			if (m_aEventSinkHelpers == null)
			{
				return;
			}
			int count = m_aEventSinkHelpers.Count;
			int num = 0;
			if (num < count)
			{
				checked
				{
					do
					{
						_IAccessibleImageCtrlEvents_SinkHelper obj = (_IAccessibleImageCtrlEvents_SinkHelper)m_aEventSinkHelpers[num];
						if (obj.m_OriginChangedDelegate != null && obj.m_OriginChangedDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(num);
							m_ConnectionPoint.Unadvise(obj.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						num++;
					}
					while (num < count);
				}
			}
		}
	}

	/// <summary>
	/// Keyed on m_OLEDragOverDelegate; since every accessor takes the same lock, a subscription
	/// change on another thread waits for any add or remove already running on this provider.
	/// </summary>
	public event _IAccessibleImageCtrlEvents_OLEDragOverEventHandler OLEDragOver
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		add
		{
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			_IAccessibleImageCtrlEvents_SinkHelper obj = new _IAccessibleImageCtrlEvents_SinkHelper();
			int pdwCookie = 0;
			m_ConnectionPoint.Advise(obj, out pdwCookie);
			obj.m_dwCookie = pdwCookie;
			obj.m_OLEDragOverDelegate = value;
			m_aEventSinkHelpers.Add(obj);
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		remove
		{
			if (m_aEventSinkHelpers == null)
			{
				return;
			}
			int count = m_aEventSinkHelpers.Count;
			int num = 0;
			if (num < count)
			{
				checked
				{
					do
					{
						_IAccessibleImageCtrlEvents_SinkHelper obj = (_IAccessibleImageCtrlEvents_SinkHelper)m_aEventSinkHelpers[num];
						if (obj.m_OLEDragOverDelegate != null && obj.m_OLEDragOverDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(num);
							m_ConnectionPoint.Unadvise(obj.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						num++;
					}
					while (num < count);
				}
			}
		}
	}

	/// <summary>
	/// Keyed on m_OLEDragDropDelegate; a remove that comes before any add returns at the null-list
	/// check without touching the connection point.
	/// </summary>
	public event _IAccessibleImageCtrlEvents_OLEDragDropEventHandler OLEDragDrop
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		add
		{
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			_IAccessibleImageCtrlEvents_SinkHelper obj = new _IAccessibleImageCtrlEvents_SinkHelper();
			int pdwCookie = 0;
			m_ConnectionPoint.Advise(obj, out pdwCookie);
			obj.m_dwCookie = pdwCookie;
			obj.m_OLEDragDropDelegate = value;
			m_aEventSinkHelpers.Add(obj);
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		remove
		{
			if (m_aEventSinkHelpers == null)
			{
				return;
			}
			int count = m_aEventSinkHelpers.Count;
			int num = 0;
			if (num < count)
			{
				checked
				{
					do
					{
						_IAccessibleImageCtrlEvents_SinkHelper obj = (_IAccessibleImageCtrlEvents_SinkHelper)m_aEventSinkHelpers[num];
						if (obj.m_OLEDragDropDelegate != null && obj.m_OLEDragDropDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(num);
							m_ConnectionPoint.Unadvise(obj.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						num++;
					}
					while (num < count);
				}
			}
		}
	}

	/// <summary>
	/// Keyed on m_AnnotationDoubleClickedDelegate; passing null to remove matches nothing, since
	/// null fields are skipped and Equals(null) is false for every stored delegate.
	/// </summary>
	public event _IAccessibleImageCtrlEvents_AnnotationDoubleClickedEventHandler AnnotationDoubleClicked
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		add
		{
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			_IAccessibleImageCtrlEvents_SinkHelper obj = new _IAccessibleImageCtrlEvents_SinkHelper();
			int pdwCookie = 0;
			m_ConnectionPoint.Advise(obj, out pdwCookie);
			obj.m_dwCookie = pdwCookie;
			obj.m_AnnotationDoubleClickedDelegate = value;
			m_aEventSinkHelpers.Add(obj);
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		remove
		{
			if (m_aEventSinkHelpers == null)
			{
				return;
			}
			int count = m_aEventSinkHelpers.Count;
			int num = 0;
			if (num < count)
			{
				checked
				{
					do
					{
						_IAccessibleImageCtrlEvents_SinkHelper obj = (_IAccessibleImageCtrlEvents_SinkHelper)m_aEventSinkHelpers[num];
						if (obj.m_AnnotationDoubleClickedDelegate != null && obj.m_AnnotationDoubleClickedDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(num);
							m_ConnectionPoint.Unadvise(obj.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						num++;
					}
					while (num < count);
				}
			}
		}
	}

	/// <summary>
	/// Keyed on m_CursorPosChangedDelegate; the cookie and delegate are both set before the helper
	/// joins the list, so a remove never sees a helper with only one of them filled.
	/// </summary>
	public event _IAccessibleImageCtrlEvents_CursorPosChangedEventHandler CursorPosChanged
	{
		[MethodImpl(MethodImplOptions.Synchronized)]
		add
		{
			if (m_ConnectionPoint == null)
			{
				Init();
			}
			_IAccessibleImageCtrlEvents_SinkHelper obj = new _IAccessibleImageCtrlEvents_SinkHelper();
			int pdwCookie = 0;
			m_ConnectionPoint.Advise(obj, out pdwCookie);
			obj.m_dwCookie = pdwCookie;
			obj.m_CursorPosChangedDelegate = value;
			m_aEventSinkHelpers.Add(obj);
		}
		[MethodImpl(MethodImplOptions.Synchronized)]
		remove
		{
			if (m_aEventSinkHelpers == null)
			{
				return;
			}
			int count = m_aEventSinkHelpers.Count;
			int num = 0;
			if (num < count)
			{
				checked
				{
					do
					{
						_IAccessibleImageCtrlEvents_SinkHelper obj = (_IAccessibleImageCtrlEvents_SinkHelper)m_aEventSinkHelpers[num];
						if (obj.m_CursorPosChangedDelegate != null && obj.m_CursorPosChangedDelegate.Equals(value))
						{
							m_aEventSinkHelpers.RemoveAt(num);
							m_ConnectionPoint.Unadvise(obj.m_dwCookie);
							if (count <= 1)
							{
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
						num++;
					}
					while (num < count);
				}
			}
		}
	}

	/// <summary>
	/// Only stores the container, and no COM call is made until the first add. GetObjectValue
	/// returns the same reference for a reference type such as a COM wrapper, and the cast throws
	/// InvalidCastException if the object does not implement IConnectionPointContainer.
	/// </summary>
	[DebuggerNonUserCode]
	public _IAccessibleImageCtrlEvents_EventProvider(object RCWType)
	{
		m_ConnectionPointContainer = (IConnectionPointContainer)RuntimeHelpers.GetObjectValue(RCWType);
	}

	/// <summary>
	/// Calls Unadvise first and then GC.SuppressFinalize, so no finalizer runs for this instance
	/// after an explicit Dispose.
	/// </summary>
	public void Dispose()
	{
		Unadvise();
		GC.SuppressFinalize(this);
	}
}
