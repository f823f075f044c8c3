/*
 * Receives the control's event calls by implementing _DThumbnailManagerEvents and forwards each
 * call to the delegate stored for that event. The event provider fills exactly one delegate slot
 * and the cookie of each helper, so a helper reacts to one event and ignores the other four.
 */
using System.Runtime.InteropServices;
namespace THUMBNAILMANAGERLib
{
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _DThumbnailManagerEvents_SinkHelper : _DThumbnailManagerEvents
    {
        /// <summary>
        /// This field is public so the provider can assign a handler after Advise and compare it
        /// during removal. Null means this helper ignores PageSelected.
        /// </summary>
        public _DThumbnailManagerEvents_PageSelectedEventHandler m_PageSelectedDelegate;

        public _DThumbnailManagerEvents_FileSelectedEventHandler m_FileSelectedDelegate;

        public _DThumbnailManagerEvents_NewFileEventHandler m_NewFileDelegate;

        public _DThumbnailManagerEvents_DeletePageEventHandler m_DeletePageDelegate;

        public _DThumbnailManagerEvents_CurrentPageChangedEventHandler m_CurrentPageChangedDelegate;

        /// <summary>
        /// Holds the cookie returned by Advise; it stays zero until the provider sets it.
        /// </summary>
        public int m_dwCookie;

        public void PageSelected(int nPageNum)
        {
            // The null check covers helpers built for other events as well as the moment between
            // Advise and the storing of the delegate.
            if (m_PageSelectedDelegate != null)
            {
                m_PageSelectedDelegate(nPageNum);
                return;
            }
        }

        public void FileSelected(string sFileName)
        {
            if (m_FileSelectedDelegate != null)
            {
                m_FileSelectedDelegate(sFileName);
                return;
            }
        }

        public void NewFile()
        {
            if (m_NewFileDelegate != null)
            {
                m_NewFileDelegate();
                return;
            }
        }

        public void DeletePage(int nPageNum)
        {
            if (m_DeletePageDelegate != null)
            {
                m_DeletePageDelegate(nPageNum);
                return;
            }
        }

        public void CurrentPageChanged(int nPageNum)
        {
            if (m_CurrentPageChangedDelegate != null)
            {
                m_CurrentPageChangedDelegate(nPageNum);
                return;
            }
        }

        /// <summary>
        /// Because the constructor is internal, only code in this assembly creates sinks. Each sink
        /// starts with every slot empty and a zero cookie.
        /// </summary>
        internal _DThumbnailManagerEvents_SinkHelper()
        {
            m_dwCookie = 0;
            m_PageSelectedDelegate = null;
            m_FileSelectedDelegate = null;
            m_NewFileDelegate = null;
            m_DeletePageDelegate = null;
            m_CurrentPageChangedDelegate = null;
        }
    }
}
