/*
 * Bridges .NET event subscriptions to a COM connection point. Each add_ method lazily finds the
 * connection point, advises a new sink helper holding the handler and keeps it in a list. Each
 * remove_ method unadvises and drops the first helper whose delegate for that event equals the
 * handler. All four events share one list and one connection point, which are released and nulled
 * when the last helper goes. Every add and remove locks on the provider itself.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace ONLINEREFERENCELib
{
	internal sealed partial class _IOnlineReferenceCtrlEvents_EventProvider : _IOnlineReferenceCtrlEvents_Event, IDisposable
	{
		/// <summary>
		/// Set by the constructor; Init asks it for the connection point.
		/// </summary>
		private IConnectionPointContainer m_ConnectionPointContainer;

		/// <summary>
		/// Holds helpers for all four events together; null until the first add and again after the
		/// last remove.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;

		/// <summary>
		/// Add methods test this for null to decide whether Init must run first.
		/// </summary>
		private IConnectionPoint m_ConnectionPoint;

		/// <summary>
		/// Only called while m_ConnectionPoint is null, since it replaces the helper list.
		/// </summary>
		private void Init()
		{
			IConnectionPoint result = null;
			// The Guid built from these bytes is the interface ID passed to FindConnectionPoint.
			Guid riid = new Guid(new byte[]
			{
				178,
				125,
				24,
				217,
				101,
				143,
				10,
				64,
				161,
				105,
				121,
				140,
				162,
				194,
				198,
				166
			});
			m_ConnectionPointContainer.FindConnectionPoint(ref riid, out result);
			m_ConnectionPoint = result;
			m_aEventSinkHelpers = new ArrayList();
		}

		public void add_SearchDone(_IOnlineReferenceCtrlEvents_SearchDoneEventHandler handler)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				// One helper per subscription, so adding the same handler twice advises two
				// helpers and the handler runs twice per event.
				_IOnlineReferenceCtrlEvents_SinkHelper sinkHelper = new _IOnlineReferenceCtrlEvents_SinkHelper();
				int cookie = 0;
				// The cookie returned here is what remove_SearchDone later passes to Unadvise.
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_SearchDoneDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
		}

		public void remove_SearchDone(_IOnlineReferenceCtrlEvents_SearchDoneEventHandler handler)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						while (true)
						{
							_IOnlineReferenceCtrlEvents_SinkHelper sinkHelper = (_IOnlineReferenceCtrlEvents_SinkHelper)m_aEventSinkHelpers[index];
							// The null check skips helpers that hold a delegate for one of the
							// other three events.
							if (sinkHelper.m_SearchDoneDelegate != null && sinkHelper.m_SearchDoneDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								// count was read before RemoveAt and spans all four events. With 3
								// helpers, count is 3, two remain and the connection point stays.
								// With 1 helper, count is 1 and the connection point is released.
								if (count > 1)
								{
									break;
								}
								// Nulling both fields makes the next add_ call run Init again.
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							// If no helper matches, nothing changes, so removing a handler that
							// was never added does nothing.
							if (++index >= count)
							{
								break;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Same steps as add_SearchDone, storing the handler in the GotArticle slot.
		/// </summary>
		public void add_GotArticle(_IOnlineReferenceCtrlEvents_GotArticleEventHandler handler)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_IOnlineReferenceCtrlEvents_SinkHelper sinkHelper = new _IOnlineReferenceCtrlEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_GotArticleDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
		}

		/// <summary>
		/// Same scan as remove_SearchDone, matching on the GotArticle slot.
		/// </summary>
		public void remove_GotArticle(_IOnlineReferenceCtrlEvents_GotArticleEventHandler handler)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						while (true)
						{
							_IOnlineReferenceCtrlEvents_SinkHelper sinkHelper = (_IOnlineReferenceCtrlEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (sinkHelper.m_GotArticleDelegate != null && sinkHelper.m_GotArticleDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							if (++index >= count)
							{
								break;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Same steps, storing the handler in the Progress slot.
		/// </summary>
		public void add_Progress(_IOnlineReferenceCtrlEvents_ProgressEventHandler handler)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_IOnlineReferenceCtrlEvents_SinkHelper sinkHelper = new _IOnlineReferenceCtrlEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_ProgressDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
		}

		/// <summary>
		/// Same scan, matching on the Progress slot.
		/// </summary>
		public void remove_Progress(_IOnlineReferenceCtrlEvents_ProgressEventHandler handler)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						while (true)
						{
							_IOnlineReferenceCtrlEvents_SinkHelper sinkHelper = (_IOnlineReferenceCtrlEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (sinkHelper.m_ProgressDelegate != null && sinkHelper.m_ProgressDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							if (++index >= count)
							{
								break;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// Same steps, storing the handler in the RequestLogin slot.
		/// </summary>
		public void add_RequestLogin(_IOnlineReferenceCtrlEvents_RequestLoginEventHandler handler)
		{
			lock (this)
			{
				if (m_ConnectionPoint == null)
				{
					Init();
				}
				_IOnlineReferenceCtrlEvents_SinkHelper sinkHelper = new _IOnlineReferenceCtrlEvents_SinkHelper();
				int cookie = 0;
				m_ConnectionPoint.Advise(sinkHelper, out cookie);
				sinkHelper.m_dwCookie = cookie;
				sinkHelper.m_RequestLoginDelegate = handler;
				m_aEventSinkHelpers.Add(sinkHelper);
			}
		}

		/// <summary>
		/// Same scan, matching on the RequestLogin slot.
		/// </summary>
		public void remove_RequestLogin(_IOnlineReferenceCtrlEvents_RequestLoginEventHandler handler)
		{
			lock (this)
			{
				if (m_aEventSinkHelpers != null)
				{
					int count = m_aEventSinkHelpers.Count;
					int index = 0;
					if (0 < count)
					{
						while (true)
						{
							_IOnlineReferenceCtrlEvents_SinkHelper sinkHelper = (_IOnlineReferenceCtrlEvents_SinkHelper)m_aEventSinkHelpers[index];
							if (sinkHelper.m_RequestLoginDelegate != null && sinkHelper.m_RequestLoginDelegate.Equals(handler))
							{
								m_aEventSinkHelpers.RemoveAt(index);
								m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
								if (count > 1)
								{
									break;
								}
								Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
								break;
							}
							if (++index >= count)
							{
								break;
							}
						}
					}
				}
			}
		}

		/// <summary>
		/// The cast throws InvalidCastException if the object lacks IConnectionPointContainer. No
		/// connection point is sought until the first add.
		/// </summary>
		public _IOnlineReferenceCtrlEvents_EventProvider(object RCWContainer)
		{
			m_ConnectionPointContainer = (IConnectionPointContainer)RCWContainer;
		}

		/// <summary>
		/// After Unadvise runs, SuppressFinalize keeps the disposed object from being finalized.
		/// </summary>
		public void Dispose()
		{
			Unadvise();
			GC.SuppressFinalize(this);
		}
	}
}
