/// <summary>
/// Names each action a child control reports to its diagram through
/// IDiagramControl.DiagramChildAction, including node, selection, undo, link, rich-text-box and key
/// events.
/// </summary>
public enum DgmControlAction
{
    MouseClick,
    NodeSelect,
    DeleteNode,
    MoveSelection,
    SelectionMoved,
    SelectionChanged,
    RapidFireStateChanged,
    RapidFireText,
    KeyDown,
    KeyPress,
    SetUndoPoint,
    UnsetUndoPoint,
    Undo,
    LinkMouseDown,
    LinkMouseMove,
    LinkMouseUp,
    LinkMouseClick,
    LinkKeyPress,
    LinkKeyDown,
    ChangeParent,
    ChangeChild,
    ChildEntered,
    RTBKeyPress,
    RTBKeyDown,
    RTBCaretMoved,
    RTBLeft,
    RTBDoubleClick,
    LinkDeleted,
    LinkCandidateChanged,
    // Raised by a child; the diagram takes no action on them.
    dcaClick,
    InterNodeLinkDeleted,
    LosingSelection,
    IgnoreKeyDown,
    IgnoreKeyPress,
}
