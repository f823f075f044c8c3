/*
 * Receives the calls defined by _DATX45Events and hands each one to a matching delegate field, so
 * .NET code can react to an event by assigning that field. Every method follows the same pattern:
 * if its delegate is null the call is dropped, otherwise the delegate is invoked with the same
 * arguments in the same order. By-reference arguments are passed on by reference, so a value a
 * delegate writes is what the COM caller gets back. The constructor clears all delegates and
 * m_dwCookie, so each event is silently ignored until its delegate is set.
 */
namespace ATX45Lib
{
    using System.Runtime.InteropServices;

    [TypeLibType(TypeLibTypeFlags.FHidden), ClassInterface(ClassInterfaceType.None)]
    public sealed partial class _DATX45Events_SinkHelper : _DATX45Events
    {
        /// <summary>
        /// Parameters a, b and c correspond by position to ChangedMask, Param1 and Param2 of the
        /// interface, and they are passed to the delegate in that same order.
        /// </summary>
        public void ATXChange(ref int a, ref int b, ref int c)
        {
            if (this.m_ATXChangeDelegate != null)
            {
                this.m_ATXChangeDelegate(ref a, ref b, ref c);
            }
        }

        public void ATXError(ref short a, ref string b)
        {
            if (this.m_ATXErrorDelegate != null)
            {
                this.m_ATXErrorDelegate(ref a, ref b);
            }
        }

        public void ATXGet(ref short a, ref string b)
        {
            if (this.m_ATXGetDelegate != null)
            {
                this.m_ATXGetDelegate(ref a, ref b);
            }
        }

        public void ATXPut(ref short a, ref string b)
        {
            if (this.m_ATXPutDelegate != null)
            {
                this.m_ATXPutDelegate(ref a, ref b);
            }
        }

        public void ATXVScrollClick(ref int a)
        {
            if (this.m_ATXVScrollClickDelegate != null)
            {
                this.m_ATXVScrollClickDelegate(ref a);
            }
        }

        /// <summary>
        /// With no delegate assigned, Click returns without doing anything, so the caller cannot
        /// tell an unhandled event from one whose handler does nothing.
        /// </summary>
        public void Click()
        {
            if (this.m_ClickDelegate != null)
            {
                this.m_ClickDelegate();
            }
        }

        public void DblClick()
        {
            if (this.m_DblClickDelegate != null)
            {
                this.m_DblClickDelegate();
            }
        }

        public void DropFile(ref int a, ref int b, ref string c, ref short d)
        {
            if (this.m_DropFileDelegate != null)
            {
                this.m_DropFileDelegate(ref a, ref b, ref c, ref d);
            }
        }

        public void DropFileStart(ref int a, ref int b, ref short c)
        {
            if (this.m_DropFileStartDelegate != null)
            {
                this.m_DropFileStartDelegate(ref a, ref b, ref c);
            }
        }

        public void ExternOleAction(ref short a, ref string b, ref int c, ref int d, ref short e, ref int f, ref string g)
        {
            if (this.m_ExternOleActionDelegate != null)
            {
                this.m_ExternOleActionDelegate(ref a, ref b, ref c, ref d, ref e, ref f, ref g);
            }
        }

        /// <summary>
        /// b, the shift state, is passed by value, so only a change the delegate makes to a, the
        /// key code, reaches the caller.
        /// </summary>
        public void KeyDown(ref short a, short b)
        {
            if (this.m_KeyDownDelegate != null)
            {
                this.m_KeyDownDelegate(ref a, b);
            }
        }

        public void KeyPress(ref short a)
        {
            if (this.m_KeyPressDelegate != null)
            {
                this.m_KeyPressDelegate(ref a);
            }
        }

        public void KeyUp(ref short a, short b)
        {
            if (this.m_KeyUpDelegate != null)
            {
                this.m_KeyUpDelegate(ref a, b);
            }
        }

        /// <summary>
        /// All four mouse arguments are by value, so nothing the delegate does to them is returned.
        /// </summary>
        public void MouseDown(short a, short b, int c, int d)
        {
            if (this.m_MouseDownDelegate != null)
            {
                this.m_MouseDownDelegate(a, b, c, d);
            }
        }

        public void MouseMove(short a, short b, int c, int d)
        {
            if (this.m_MouseMoveDelegate != null)
            {
                this.m_MouseMoveDelegate(a, b, c, d);
            }
        }

        public void MouseUp(short a, short b, int c, int d)
        {
            if (this.m_MouseUpDelegate != null)
            {
                this.m_MouseUpDelegate(a, b, c, d);
            }
        }

        public void PrintEndPage(ref short a, ref short b)
        {
            if (this.m_PrintEndPageDelegate != null)
            {
                this.m_PrintEndPageDelegate(ref a, ref b);
            }
        }

        public void PrintStartPage(ref short a, ref int b, ref int c)
        {
            if (this.m_PrintStartPageDelegate != null)
            {
                this.m_PrintStartPageDelegate(ref a, ref b, ref c);
            }
        }

        public void PrintThisPage(ref short a, ref string b, ref short c)
        {
            if (this.m_PrintThisPageDelegate != null)
            {
                this.m_PrintThisPageDelegate(ref a, ref b, ref c);
            }
        }

        public void ATXHScrollClick(ref int a)
        {
            if (this.m_ATXHScrollClickDelegate != null)
            {
                this.m_ATXHScrollClickDelegate(ref a);
            }
        }

        /// <summary>
        /// d maps to the interface's Allow flag; it keeps the value the caller passed unless a
        /// delegate is set and writes to it.
        /// </summary>
        public void TagProtectionFault(short a, int b, int c, ref bool d)
        {
            if (this.m_TagProtectionFaultDelegate != null)
            {
                this.m_TagProtectionFaultDelegate(a, b, c, ref d);
            }
        }

        public void ATXHtmlEndParsing()
        {
            if (this.m_ATXHtmlEndParsingDelegate != null)
            {
                this.m_ATXHtmlEndParsingDelegate();
            }
        }

        public void ATXHtmlTag(ref int a, ref short b, ref string c)
        {
            if (this.m_ATXHtmlTagDelegate != null)
            {
                this.m_ATXHtmlTagDelegate(ref a, ref b, ref c);
            }
        }

        public void ATXRtfTag(ref int a, ref short b, ref string c)
        {
            if (this.m_ATXRtfTagDelegate != null)
            {
                this.m_ATXRtfTagDelegate(ref a, ref b, ref c);
            }
        }

        /// <summary>
        /// Only a, the interface's Allow flag, is passed on by reference; b, c and d are read-only
        /// for the delegate.
        /// </summary>
        public void ATXHtmlDeleteUnknownTag(ref bool a, string b, int c, short d)
        {
            if (this.m_ATXHtmlDeleteUnknownTagDelegate != null)
            {
                this.m_ATXHtmlDeleteUnknownTagDelegate(ref a, b, c, d);
            }
        }

        /// <summary>
        /// These three values are passed by value, so, unlike in ATXHtmlTag above, a delegate
        /// cannot change them.
        /// </summary>
        public void HtmlTagFound(int a, short b, string c)
        {
            if (this.m_HtmlTagFoundDelegate != null)
            {
                this.m_HtmlTagFoundDelegate(a, b, c);
            }
        }

        /// <summary>
        /// The constructor is internal, so only code in this assembly can create a sink; with every
        /// delegate starting at null, each event is a no-op until code assigns one.
        /// </summary>
        internal _DATX45Events_SinkHelper()
        {
            // m_dwCookie starts at 0, and none of the event methods here read or change it.
            this.m_dwCookie = 0;
            this.m_ATXChangeDelegate = null;
            this.m_ATXErrorDelegate = null;
            this.m_ATXGetDelegate = null;
            this.m_ATXPutDelegate = null;
            this.m_ATXVScrollClickDelegate = null;
            this.m_ClickDelegate = null;
            this.m_DblClickDelegate = null;
            this.m_DropFileDelegate = null;
            this.m_DropFileStartDelegate = null;
            this.m_ExternOleActionDelegate = null;
            this.m_KeyDownDelegate = null;
            this.m_KeyPressDelegate = null;
            this.m_KeyUpDelegate = null;
            this.m_MouseDownDelegate = null;
            this.m_MouseMoveDelegate = null;
            this.m_MouseUpDelegate = null;
            this.m_PrintEndPageDelegate = null;
            this.m_PrintStartPageDelegate = null;
            this.m_PrintThisPageDelegate = null;
            this.m_ATXHScrollClickDelegate = null;
            this.m_TagProtectionFaultDelegate = null;
            this.m_ATXHtmlEndParsingDelegate = null;
            this.m_ATXHtmlTagDelegate = null;
            this.m_ATXRtfTagDelegate = null;
            this.m_ATXHtmlDeleteUnknownTagDelegate = null;
            this.m_HtmlTagFoundDelegate = null;
        }
    }
}
