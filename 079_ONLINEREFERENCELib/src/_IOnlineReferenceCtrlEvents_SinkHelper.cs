/*
 * Receives the COM control's callbacks and forwards each one to the delegate stored for that
 * event. The event provider creates one helper per subscription and sets one delegate and the
 * cookie. A callback whose delegate is unset does nothing.
 */
using System;
using System.Runtime.InteropServices;

namespace ONLINEREFERENCELib
{
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	public sealed class _IOnlineReferenceCtrlEvents_SinkHelper : _IOnlineReferenceCtrlEvents
	{
		/// <summary>
		/// The provider sets at most one of the four delegate fields per helper, and the others
		/// stay null.
		/// </summary>
		public _IOnlineReferenceCtrlEvents_SearchDoneEventHandler m_SearchDoneDelegate;

		public _IOnlineReferenceCtrlEvents_GotArticleEventHandler m_GotArticleDelegate;

		public _IOnlineReferenceCtrlEvents_ProgressEventHandler m_ProgressDelegate;

		public _IOnlineReferenceCtrlEvents_RequestLoginEventHandler m_RequestLoginDelegate;

		/// <summary>
		/// Advise cookie that lets the provider Unadvise this exact helper.
		/// </summary>
		public int m_dwCookie;

		public void SearchDone(ReferenceSite site, article article, int err, string errMsg)
		{
			if (m_SearchDoneDelegate != null)
			{
				m_SearchDoneDelegate(site, article, err, errMsg);
				return;
			}
		}

		public void GotArticle(ReferenceSite site, article article, int err, string errMsg)
		{
			if (m_GotArticleDelegate != null)
			{
				m_GotArticleDelegate(site, article, err, errMsg);
				return;
			}
		}

		public void Progress(ReferenceSite site, int downloaded)
		{
			if (m_ProgressDelegate != null)
			{
				m_ProgressDelegate(site, downloaded);
				return;
			}
		}

		/// <summary>
		/// With no handler, the out values are still assigned: null name and password, and cancel
		/// false.
		/// </summary>
		public void RequestLogin(ReferenceSite site, int requestCount, out string userName, out string password, out bool cancel)
		{
			if (m_RequestLoginDelegate != null)
			{
				m_RequestLoginDelegate(site, requestCount, out userName, out password, out cancel);
				return;
			}
			userName = null;
			password = null;
			cancel = false;
		}

		internal _IOnlineReferenceCtrlEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_SearchDoneDelegate = null;
			m_GotArticleDelegate = null;
			m_ProgressDelegate = null;
			m_RequestLoginDelegate = null;
		}
	}
}
