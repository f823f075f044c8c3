/*
 * The object the COM source calls back on. Each instance is advised once under its own cookie and
 * forwards each call to its delegate. Calls for the event it holds no delegate for are ignored.
 */
using System.Runtime.InteropServices;

namespace TEXTREPLACERLib;

[ClassInterface(ClassInterfaceType.None)]
[TypeLibType(TypeLibTypeFlags.FHidden)]
public sealed class _DTextReplacerEvents_SinkHelper : _DTextReplacerEvents
{
    /// <summary>
    /// The cookie returned by Advise, which the provider's remove passes to Unadvise.
    /// </summary>
    public int m_dwCookie;
    public _DTextReplacerEvents_DecoupledTextReplaceEventHandler m_DecoupledTextReplaceDelegate;

    public _DTextReplacerEvents_DecoupledTextReplaceAllEventHandler m_DecoupledTextReplaceAllDelegate;

    public void DecoupledTextReplace(int nStart, int nLength)
    {
        if (m_DecoupledTextReplaceDelegate != null)
        {
            m_DecoupledTextReplaceDelegate(nStart, nLength);
        }
    }

    public void DecoupledTextReplaceAll()
    {
        if (m_DecoupledTextReplaceAllDelegate != null)
        {
            m_DecoupledTextReplaceAllDelegate();
        }
    }

    /// <summary>
    /// Internal, so only code in this assembly, such as the provider, creates helpers.
    /// </summary>
    internal _DTextReplacerEvents_SinkHelper()
    {
        m_dwCookie = 0;
        m_DecoupledTextReplaceDelegate = null;
        m_DecoupledTextReplaceAllDelegate = null;
    }
}
