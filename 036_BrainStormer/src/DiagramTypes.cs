using System.Windows.Forms;

namespace BrainStormer
{
    // Handlers of Diagram's events.
    public delegate void SelectionChangedEvent();
    public delegate void LinkStateChangedEvent();
    public delegate void RapidFireStateChangedEvent();
    /// <summary>The host hands back its copy cache; Cut and Copy fill it, Paste reads it.</summary>
    public delegate void CMCacheRequestEvent(out ConceptMap cm);
    public delegate void ExternalRequestEvent(dgmExtActRequest request);
    public delegate void RTBCaretMoveEvent(RichTextBox rtb);
    public delegate void RTBLeaveEvent();
    public delegate void RTBKeyDownEvent(RichTextBox rtb, KeyEventArgs e);
    public delegate void RTBKeyPressEvent(RichTextBox rtb, KeyPressEventArgs e);
    public delegate void RTBDoubleClickEvent(RichTextBox rtb);
    public delegate void HighlightWordEvent(string word);

    /// <summary>Requests the diagram passes to its host through ExternalRequest.</summary>
    public enum dgmExtActRequest
    {
        ZoomIn,
        ZoomOut,
        FitToWindow,
        FontSizeIncrease,
        FontSizeDecrease,
        SwitchView
    }

    /// <summary>The orientation argument of PrintDiagram.</summary>
    public static class DgmPrintOrientation
    {
        public const short Portrait = 0;
        public const short Landscape = 1;
    }
}
