/*
 * Exposes COM events from the camera control as .NET event accessors by subscribing to a COM
 * connection point. Each add_ accessor calls Init when needed to find the connection point on the
 * container given to the constructor. It then creates a new sink helper, advises it, stores the
 * returned cookie and the handler on that helper, and appends the helper to a shared list. Each
 * remove_ accessor scans that list for the first helper whose delegate for that event equals the
 * handler and unadvises its cookie. When that helper was the last entry, the remover releases the
 * connection point and drops the list, so the next add starts over. All accessors lock on the
 * instance, so the connection point and the list change together.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace SC_MVCAM1Lib
{
	internal sealed partial class _DSC_MVCam1Events_EventProvider : _DSC_MVCam1Events_Event, IDisposable
	{
		/// <summary>
		/// Container given to the constructor. Init queries it for the connection point each time
		/// the provider starts again from an empty state.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;

		/// <summary>
		/// Sink helpers for live subscriptions, one per add call, kept in subscription order. Init
		/// sets this field together with m_ConnectionPoint, and the remove that empties the list
		/// sets both fields to null together.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// Connection point found by Init. A null value tells the add accessors to call Init before
		/// advising.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Subscribes one handler to Initialized. Every call advises a new sink, even for a handler
		/// already added. Adding the same handler twice gives two sinks and two cookies, and it
		/// takes two removes to drop both.
		/// </summary>
		public void add_Initialized(_DSC_MVCam1Events_InitializedEventHandler handler)
		{
			_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = null;
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					// Runs on the first add and again after a remove has torn everything down. If
					// FindConnectionPoint throws, both fields stay null and the next add tries
					// again.
					Init();
				}
				_DSC_MVCam1Events_SinkHelper = new _DSC_MVCam1Events_SinkHelper();
				int pdwCookie = 0;
				// Advise registers the sink with the COM source and returns the cookie that
				// Unadvise needs later. If Advise throws, the helper is never stored in the list.
				m_ConnectionPoint.Advise(_DSC_MVCam1Events_SinkHelper, out pdwCookie);
				// The cookie is kept on the helper because the remover has no other way to
				// identify this registration.
				_DSC_MVCam1Events_SinkHelper.m_dwCookie = pdwCookie;
				_DSC_MVCam1Events_SinkHelper.m_InitializedDelegate = handler;
				m_aEventSinkHelpers.Add(_DSC_MVCam1Events_SinkHelper);
			}
		}

		/// <summary>
		/// Unsubscribes the first helper whose Initialized delegate equals the handler. A handler
		/// that was never added, or a null handler, matches nothing and leaves everything
		/// unchanged.
		/// </summary>
		public void remove_Initialized(_DSC_MVCam1Events_InitializedEventHandler handler)
		{
			lock (this)
			{
				// The list is null when no subscription exists, so a remove before any add, or
				// after the last remove, does nothing.
				if (m_aEventSinkHelpers != null)
				{
					// count is read before RemoveAt, so it is the list size including the entry
					// about to be removed. The teardown test below relies on that.
					int count = m_aEventSinkHelpers.Count;
					int i = 0;
					if (0 < count)
					{
						while (true)
						{
							_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = (_DSC_MVCam1Events_SinkHelper)m_aEventSinkHelpers[i];
							// Helpers made for other events have this delegate null, and the null
							// check skips them, so only Initialized subscriptions can match.
							// Delegate.Equals compares target and method, so a new delegate built
							// from the same method and instance also matches.
							if (_DSC_MVCam1Events_SinkHelper.m_InitializedDelegate != null && _DSC_MVCam1Events_SinkHelper.m_InitializedDelegate.Equals(handler))
							{
								// The entry leaves the list before Unadvise is called. The loop
								// breaks right after, so the shifted indices are never read.
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(_DSC_MVCam1Events_SinkHelper.m_dwCookie);
								// Example: with two subscriptions, the first removal sees count 2
								// and keeps the connection point. The second removal then sees
								// count 1 and tears down. The count covers subscriptions of every
								// event, not just Initialized.
								if (count <= 1)
								{
									// Releases the runtime wrapper's reference to the connection
									// point. Setting both fields to null makes the next add call
									// Init and get a fresh list.
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
							// Ends the scan once every index has been checked without a match.
							if (++i >= count)
							{
								break;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Subscribes a CamError handler the same way as add_Initialized, storing it in the
		/// helper's CamError slot. The helper's other delegate slots stay null.
		/// </summary>
		public void add_CamError(_DSC_MVCam1Events_CamErrorEventHandler handler)
		{
			_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = null;
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DSC_MVCam1Events_SinkHelper = new _DSC_MVCam1Events_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_DSC_MVCam1Events_SinkHelper, out pdwCookie);
				_DSC_MVCam1Events_SinkHelper.m_dwCookie = pdwCookie;
				_DSC_MVCam1Events_SinkHelper.m_CamErrorDelegate = handler;
				m_aEventSinkHelpers.Add(_DSC_MVCam1Events_SinkHelper);
			}
		}

		/// <summary>
		/// Removes only a CamError subscription. Each event has its own delegate field on the
		/// helper, so a matching handler stored under another event is not found here.
		/// </summary>
		public void remove_CamError(_DSC_MVCam1Events_CamErrorEventHandler handler)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int i = 0;
					if (0 < count)
					{
						while (true)
						{
							_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = (_DSC_MVCam1Events_SinkHelper)m_aEventSinkHelpers[i];
							// Only the first match is removed. If the handler was added twice, the
							// second sink stays advised until another remove call.
							if (_DSC_MVCam1Events_SinkHelper.m_CamErrorDelegate != null && _DSC_MVCam1Events_SinkHelper.m_CamErrorDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(_DSC_MVCam1Events_SinkHelper.m_dwCookie);
								// Teardown happens in whichever event's remover empties the shared
								// list. For example, it happens here when the last CamError
								// handler goes and no other event has subscribers.
								if (count <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
							if (++i >= count)
							{
								break;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Subscribes a LiveStreamOn handler. Init may run here if this is the first subscription
		/// of any event.
		/// </summary>
		public void add_LiveStreamOn(_DSC_MVCam1Events_LiveStreamOnEventHandler handler)
		{
			_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = null;
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DSC_MVCam1Events_SinkHelper = new _DSC_MVCam1Events_SinkHelper();
				int pdwCookie = 0;
				// Advise runs under the lock, so a concurrent remove on this instance cannot
				// release the connection point between Init and this call.
				m_ConnectionPoint.Advise(_DSC_MVCam1Events_SinkHelper, out pdwCookie);
				_DSC_MVCam1Events_SinkHelper.m_dwCookie = pdwCookie;
				_DSC_MVCam1Events_SinkHelper.m_LiveStreamOnDelegate = handler;
				m_aEventSinkHelpers.Add(_DSC_MVCam1Events_SinkHelper);
			}
		}

		/// <summary>
		/// Uses the same linear search as the other removers, so the cost grows with the total
		/// number of subscriptions across all events.
		/// </summary>
		public void remove_LiveStreamOn(_DSC_MVCam1Events_LiveStreamOnEventHandler handler)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int i = 0;
					if (0 < count)
					{
						while (true)
						{
							_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = (_DSC_MVCam1Events_SinkHelper)m_aEventSinkHelpers[i];
							if (_DSC_MVCam1Events_SinkHelper.m_LiveStreamOnDelegate != null && _DSC_MVCam1Events_SinkHelper.m_LiveStreamOnDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								// The cookie comes from the helper found in the list, so this
								// Unadvise ends exactly the registration that the matching add
								// made.
								m_ConnectionPoint.Unadvise(_DSC_MVCam1Events_SinkHelper.m_dwCookie);
								if (count <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
							if (++i >= count)
							{
								break;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Subscribes a LiveStreamOff handler with its own sink and cookie.
		/// </summary>
		public void add_LiveStreamOff(_DSC_MVCam1Events_LiveStreamOffEventHandler handler)
		{
			_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = null;
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DSC_MVCam1Events_SinkHelper = new _DSC_MVCam1Events_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_DSC_MVCam1Events_SinkHelper, out pdwCookie);
				_DSC_MVCam1Events_SinkHelper.m_dwCookie = pdwCookie;
				_DSC_MVCam1Events_SinkHelper.m_LiveStreamOffDelegate = handler;
				m_aEventSinkHelpers.Add(_DSC_MVCam1Events_SinkHelper);
			}
		}

		/// <summary>
		/// Unsubscribes one LiveStreamOff handler. It tears down the connection point if no
		/// subscription of any event remains.
		/// </summary>
		public void remove_LiveStreamOff(_DSC_MVCam1Events_LiveStreamOffEventHandler handler)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int i = 0;
					if (0 < count)
					{
						while (true)
						{
							_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = (_DSC_MVCam1Events_SinkHelper)m_aEventSinkHelpers[i];
							if (_DSC_MVCam1Events_SinkHelper.m_LiveStreamOffDelegate != null && _DSC_MVCam1Events_SinkHelper.m_LiveStreamOffDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(_DSC_MVCam1Events_SinkHelper.m_dwCookie);
								if (count <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
							if (++i >= count)
							{
								break;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Subscribes a CamClosed handler. The cookie and delegate are set on the helper after
		/// Advise returns, and both are set before the helper enters the list.
		/// </summary>
		public void add_CamClosed(_DSC_MVCam1Events_CamClosedEventHandler handler)
		{
			_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = null;
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DSC_MVCam1Events_SinkHelper = new _DSC_MVCam1Events_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_DSC_MVCam1Events_SinkHelper, out pdwCookie);
				_DSC_MVCam1Events_SinkHelper.m_dwCookie = pdwCookie;
				_DSC_MVCam1Events_SinkHelper.m_CamClosedDelegate = handler;
				m_aEventSinkHelpers.Add(_DSC_MVCam1Events_SinkHelper);
			}
		}

		/// <summary>
		/// Unsubscribes one CamClosed handler. If the list holds only helpers for other events, the
		/// call walks the whole list and returns without change.
		/// </summary>
		public void remove_CamClosed(_DSC_MVCam1Events_CamClosedEventHandler handler)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int i = 0;
					if (0 < count)
					{
						while (true)
						{
							_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = (_DSC_MVCam1Events_SinkHelper)m_aEventSinkHelpers[i];
							if (_DSC_MVCam1Events_SinkHelper.m_CamClosedDelegate != null && _DSC_MVCam1Events_SinkHelper.m_CamClosedDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(_DSC_MVCam1Events_SinkHelper.m_dwCookie);
								if (count <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
							if (++i >= count)
							{
								break;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Subscribes a CamOpen handler with a separate sink, independent of any other CamOpen
		/// handlers.
		/// </summary>
		public void add_CamOpen(_DSC_MVCam1Events_CamOpenEventHandler handler)
		{
			_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = null;
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DSC_MVCam1Events_SinkHelper = new _DSC_MVCam1Events_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_DSC_MVCam1Events_SinkHelper, out pdwCookie);
				_DSC_MVCam1Events_SinkHelper.m_dwCookie = pdwCookie;
				_DSC_MVCam1Events_SinkHelper.m_CamOpenDelegate = handler;
				m_aEventSinkHelpers.Add(_DSC_MVCam1Events_SinkHelper);
			}
		}

		/// <summary>
		/// Example: with the list [CamOpen A, MouseUp B], removing A matches at index 0 with count
		/// 2. A is removed and unadvised, and the connection point stays for B.
		/// </summary>
		public void remove_CamOpen(_DSC_MVCam1Events_CamOpenEventHandler handler)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int i = 0;
					if (0 < count)
					{
						while (true)
						{
							_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = (_DSC_MVCam1Events_SinkHelper)m_aEventSinkHelpers[i];
							if (_DSC_MVCam1Events_SinkHelper.m_CamOpenDelegate != null && _DSC_MVCam1Events_SinkHelper.m_CamOpenDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(_DSC_MVCam1Events_SinkHelper.m_dwCookie);
								if (count <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
							if (++i >= count)
							{
								break;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Subscribes a MouseDown handler. The connection point is shared with all other events'
		/// subscriptions.
		/// </summary>
		public void add_MouseDown(_DSC_MVCam1Events_MouseDownEventHandler handler)
		{
			_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = null;
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DSC_MVCam1Events_SinkHelper = new _DSC_MVCam1Events_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_DSC_MVCam1Events_SinkHelper, out pdwCookie);
				_DSC_MVCam1Events_SinkHelper.m_dwCookie = pdwCookie;
				_DSC_MVCam1Events_SinkHelper.m_MouseDownDelegate = handler;
				m_aEventSinkHelpers.Add(_DSC_MVCam1Events_SinkHelper);
			}
		}

		/// <summary>
		/// Unsubscribes one MouseDown handler by delegate equality, using the cookie stored on its
		/// helper.
		/// </summary>
		public void remove_MouseDown(_DSC_MVCam1Events_MouseDownEventHandler handler)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int i = 0;
					if (0 < count)
					{
						while (true)
						{
							_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = (_DSC_MVCam1Events_SinkHelper)m_aEventSinkHelpers[i];
							if (_DSC_MVCam1Events_SinkHelper.m_MouseDownDelegate != null && _DSC_MVCam1Events_SinkHelper.m_MouseDownDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(_DSC_MVCam1Events_SinkHelper.m_dwCookie);
								if (count <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
							if (++i >= count)
							{
								break;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Subscribes a MouseUp handler. A later remove_MouseUp needs an equal delegate to find it.
		/// </summary>
		public void add_MouseUp(_DSC_MVCam1Events_MouseUpEventHandler handler)
		{
			_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = null;
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DSC_MVCam1Events_SinkHelper = new _DSC_MVCam1Events_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_DSC_MVCam1Events_SinkHelper, out pdwCookie);
				_DSC_MVCam1Events_SinkHelper.m_dwCookie = pdwCookie;
				_DSC_MVCam1Events_SinkHelper.m_MouseUpDelegate = handler;
				m_aEventSinkHelpers.Add(_DSC_MVCam1Events_SinkHelper);
			}
		}

		/// <summary>
		/// Example with no match: if the list holds three helpers and none has this handler, i
		/// takes the values 0, 1 and 2. The loop exits when ++i reaches 3, and nothing is
		/// unadvised.
		/// </summary>
		public void remove_MouseUp(_DSC_MVCam1Events_MouseUpEventHandler handler)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int i = 0;
					if (0 < count)
					{
						while (true)
						{
							_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = (_DSC_MVCam1Events_SinkHelper)m_aEventSinkHelpers[i];
							if (_DSC_MVCam1Events_SinkHelper.m_MouseUpDelegate != null && _DSC_MVCam1Events_SinkHelper.m_MouseUpDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(_DSC_MVCam1Events_SinkHelper.m_dwCookie);
								if (count <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
							if (++i >= count)
							{
								break;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Subscribes a NotifyImageReady handler. Every add, for any event, grows the list that the
		/// removers scan.
		/// </summary>
		public void add_NotifyImageReady(_DSC_MVCam1Events_NotifyImageReadyEventHandler handler)
		{
			_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = null;
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DSC_MVCam1Events_SinkHelper = new _DSC_MVCam1Events_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_DSC_MVCam1Events_SinkHelper, out pdwCookie);
				_DSC_MVCam1Events_SinkHelper.m_dwCookie = pdwCookie;
				_DSC_MVCam1Events_SinkHelper.m_NotifyImageReadyDelegate = handler;
				m_aEventSinkHelpers.Add(_DSC_MVCam1Events_SinkHelper);
			}
		}

		/// <summary>
		/// Unsubscribes one NotifyImageReady handler. Helpers holding NotifyImageReadyOnMemory
		/// handlers use a different field, so they never match here.
		/// </summary>
		public void remove_NotifyImageReady(_DSC_MVCam1Events_NotifyImageReadyEventHandler handler)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int i = 0;
					if (0 < count)
					{
						while (true)
						{
							_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = (_DSC_MVCam1Events_SinkHelper)m_aEventSinkHelpers[i];
							if (_DSC_MVCam1Events_SinkHelper.m_NotifyImageReadyDelegate != null && _DSC_MVCam1Events_SinkHelper.m_NotifyImageReadyDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(_DSC_MVCam1Events_SinkHelper.m_dwCookie);
								if (count <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
							if (++i >= count)
							{
								break;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Subscribes a DblClick handler through a new sink and cookie.
		/// </summary>
		public void add_DblClick(_DSC_MVCam1Events_DblClickEventHandler handler)
		{
			_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = null;
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DSC_MVCam1Events_SinkHelper = new _DSC_MVCam1Events_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_DSC_MVCam1Events_SinkHelper, out pdwCookie);
				_DSC_MVCam1Events_SinkHelper.m_dwCookie = pdwCookie;
				_DSC_MVCam1Events_SinkHelper.m_DblClickDelegate = handler;
				m_aEventSinkHelpers.Add(_DSC_MVCam1Events_SinkHelper);
			}
		}

		/// <summary>
		/// Unsubscribes one DblClick handler. The count &lt;= 1 test below may release the
		/// connection point shared by every event.
		/// </summary>
		public void remove_DblClick(_DSC_MVCam1Events_DblClickEventHandler handler)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int i = 0;
					if (0 < count)
					{
						while (true)
						{
							_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = (_DSC_MVCam1Events_SinkHelper)m_aEventSinkHelpers[i];
							if (_DSC_MVCam1Events_SinkHelper.m_DblClickDelegate != null && _DSC_MVCam1Events_SinkHelper.m_DblClickDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(_DSC_MVCam1Events_SinkHelper.m_dwCookie);
								if (count <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
							if (++i >= count)
							{
								break;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Subscribes a ConnectionStatusChanged handler, calling Init first if no connection point
		/// is held.
		/// </summary>
		public void add_ConnectionStatusChanged(_DSC_MVCam1Events_ConnectionStatusChangedEventHandler handler)
		{
			_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = null;
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DSC_MVCam1Events_SinkHelper = new _DSC_MVCam1Events_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_DSC_MVCam1Events_SinkHelper, out pdwCookie);
				_DSC_MVCam1Events_SinkHelper.m_dwCookie = pdwCookie;
				_DSC_MVCam1Events_SinkHelper.m_ConnectionStatusChangedDelegate = handler;
				m_aEventSinkHelpers.Add(_DSC_MVCam1Events_SinkHelper);
			}
		}

		/// <summary>
		/// Unsubscribes the first matching ConnectionStatusChanged handler. Other subscriptions
		/// keep their positions and cookies.
		/// </summary>
		public void remove_ConnectionStatusChanged(_DSC_MVCam1Events_ConnectionStatusChangedEventHandler handler)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int i = 0;
					if (0 < count)
					{
						while (true)
						{
							_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = (_DSC_MVCam1Events_SinkHelper)m_aEventSinkHelpers[i];
							if (_DSC_MVCam1Events_SinkHelper.m_ConnectionStatusChangedDelegate != null && _DSC_MVCam1Events_SinkHelper.m_ConnectionStatusChangedDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(_DSC_MVCam1Events_SinkHelper.m_dwCookie);
								if (count <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
							if (++i >= count)
							{
								break;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Subscribes a ReRegisterUserLicence handler with its own advised sink.
		/// </summary>
		public void add_ReRegisterUserLicence(_DSC_MVCam1Events_ReRegisterUserLicenceEventHandler handler)
		{
			_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = null;
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DSC_MVCam1Events_SinkHelper = new _DSC_MVCam1Events_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_DSC_MVCam1Events_SinkHelper, out pdwCookie);
				_DSC_MVCam1Events_SinkHelper.m_dwCookie = pdwCookie;
				_DSC_MVCam1Events_SinkHelper.m_ReRegisterUserLicenceDelegate = handler;
				m_aEventSinkHelpers.Add(_DSC_MVCam1Events_SinkHelper);
			}
		}

		/// <summary>
		/// Unsubscribes one ReRegisterUserLicence handler. Removing a handler that is not
		/// subscribed leaves the connection point and the list as they were.
		/// </summary>
		public void remove_ReRegisterUserLicence(_DSC_MVCam1Events_ReRegisterUserLicenceEventHandler handler)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int i = 0;
					if (0 < count)
					{
						while (true)
						{
							_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = (_DSC_MVCam1Events_SinkHelper)m_aEventSinkHelpers[i];
							if (_DSC_MVCam1Events_SinkHelper.m_ReRegisterUserLicenceDelegate != null && _DSC_MVCam1Events_SinkHelper.m_ReRegisterUserLicenceDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(_DSC_MVCam1Events_SinkHelper.m_dwCookie);
								if (count <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
							if (++i >= count)
							{
								break;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Subscribes a NewObjectDetected handler and stores its cookie for the matching remove.
		/// </summary>
		public void add_NewObjectDetected(_DSC_MVCam1Events_NewObjectDetectedEventHandler handler)
		{
			_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = null;
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DSC_MVCam1Events_SinkHelper = new _DSC_MVCam1Events_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_DSC_MVCam1Events_SinkHelper, out pdwCookie);
				_DSC_MVCam1Events_SinkHelper.m_dwCookie = pdwCookie;
				_DSC_MVCam1Events_SinkHelper.m_NewObjectDetectedDelegate = handler;
				m_aEventSinkHelpers.Add(_DSC_MVCam1Events_SinkHelper);
			}
		}

		/// <summary>
		/// Unsubscribes one NewObjectDetected handler. It tears down only when this was the sole
		/// remaining subscription.
		/// </summary>
		public void remove_NewObjectDetected(_DSC_MVCam1Events_NewObjectDetectedEventHandler handler)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int i = 0;
					if (0 < count)
					{
						while (true)
						{
							_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = (_DSC_MVCam1Events_SinkHelper)m_aEventSinkHelpers[i];
							if (_DSC_MVCam1Events_SinkHelper.m_NewObjectDetectedDelegate != null && _DSC_MVCam1Events_SinkHelper.m_NewObjectDetectedDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(_DSC_MVCam1Events_SinkHelper.m_dwCookie);
								if (count <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
							if (++i >= count)
							{
								break;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Subscribes a NotifyImageReadyOnMemory handler. Its delegate field is separate from the
		/// one used by NotifyImageReady.
		/// </summary>
		public void add_NotifyImageReadyOnMemory(_DSC_MVCam1Events_NotifyImageReadyOnMemoryEventHandler handler)
		{
			_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = null;
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_DSC_MVCam1Events_SinkHelper = new _DSC_MVCam1Events_SinkHelper();
				int pdwCookie = 0;
				m_ConnectionPoint.Advise(_DSC_MVCam1Events_SinkHelper, out pdwCookie);
				_DSC_MVCam1Events_SinkHelper.m_dwCookie = pdwCookie;
				_DSC_MVCam1Events_SinkHelper.m_NotifyImageReadyOnMemoryDelegate = handler;
				m_aEventSinkHelpers.Add(_DSC_MVCam1Events_SinkHelper);
			}
		}

		/// <summary>
		/// Unsubscribes one NotifyImageReadyOnMemory handler. Like every remover, it finds its
		/// target by delegate equality and ends it by cookie.
		/// </summary>
		public void remove_NotifyImageReadyOnMemory(_DSC_MVCam1Events_NotifyImageReadyOnMemoryEventHandler handler)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int i = 0;
					if (0 < count)
					{
						while (true)
						{
							_DSC_MVCam1Events_SinkHelper _DSC_MVCam1Events_SinkHelper = (_DSC_MVCam1Events_SinkHelper)m_aEventSinkHelpers[i];
							if (_DSC_MVCam1Events_SinkHelper.m_NotifyImageReadyOnMemoryDelegate != null && _DSC_MVCam1Events_SinkHelper.m_NotifyImageReadyOnMemoryDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(i);
								m_ConnectionPoint.Unadvise(_DSC_MVCam1Events_SinkHelper.m_dwCookie);
								if (count <= 1)
								{
									Marshal.ReleaseComObject(m_ConnectionPoint);
									m_ConnectionPoint = null;
									m_aEventSinkHelpers = null;
								}
								break;
							}
							if (++i >= count)
							{
								break;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Stores the event source as a connection point container. The cast throws
		/// InvalidCastException if the object does not implement IConnectionPointContainer. No
		/// connection point lookup happens until the first add.
		/// </summary>
		public _DSC_MVCam1Events_EventProvider(object container)
		{
			m_ConnectionPointContainer = (IConnectionPointContainer)container;
		}

		/// <summary>
		/// Looks up the connection point for the event interface named by a fixed identifier and
		/// starts an empty helper list.
		/// </summary>
		private void Init()
		{
			IConnectionPoint pp = null;
			// The identifier is built from a 16-byte array in the Guid(byte[]) layout. Changing
			// any byte makes the lookup target a different interface.
			Guid guid = new Guid(new byte[] { 212, 82, 164, 65, 12, 45, 28, 74, 163, 218, 50, 97, 57, 247, 116, 253 });
			// FindConnectionPoint is the COM call that can fail here, for example when the
			// container does not offer this interface. Both fields are assigned only after it
			// returns.
			m_ConnectionPointContainer.FindConnectionPoint(ref guid, out pp);
			m_ConnectionPoint = pp;
			// A new list is created on each Init, so helpers from before a teardown never carry
			// over.
			m_aEventSinkHelpers = new ArrayList();
		}

		/// <summary>
		/// Calls the parameterless Unadvise and then GC.SuppressFinalize, so no finalizer runs for
		/// this instance afterwards.
		/// </summary>
		public void Dispose()
		{
			Unadvise();
			GC.SuppressFinalize(this);
		}
	}
}
