/*
 * Shows a concept map as a scrollable canvas of child node, note and link controls, and keeps the
 * map, its undo stack and those controls in step. Assigning conceptMap rebuilds every control
 * through BuildNodeList, which first lays out unplaced concepts with the tree arrangement helpers.
 * After that, edits arrive through the mouse and keyboard handlers and through DiagramChildAction,
 * the one callback the child controls use. Structural and formatting edits call SetUndoPoint
 * before changing the map, and Undo assigns a saved map back, which tears down and rebuilds every
 * control. A crosshair (NewNodePoint) marks where the next node goes, and printing, speech and
 * rich text box traversal all read the same node list.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;

namespace BrainStormer
{
    public partial class Diagram : UserControl, IDiagramControl
    {
        /// <summary>
        /// The concept map being shown; null until conceptMap is assigned, and AddConcept returns
        /// without doing anything while it is null.
        /// </summary>
        private ConceptMap _cm;
        /// <summary>
        /// Stack of saved map states: SetUndoPoint pushes the current _cm, UnsetUndoPoint drops the
        /// newest without restoring it, and Undo restores one.
        /// </summary>
        private ConceptMapUndo CMUndo;
        /// <summary>
        /// One dgmNode per concept, in the order they were added; copy index mapping, rich text box
        /// traversal and first-selected lookups all depend on this order.
        /// </summary>
        private List<dgmNode> dgmNodeList;
        private NodeShape _defaultShape;
        private Color _defaultEdgeColor;
        private Color _defaultFillColor;
        private Color _defaultTextColor;
        private Font _defaultFont;
        private Size _defaultSize;
        /// <summary>
        /// Anchor for automatic placement and for rapid-fire links, and the fallback source for
        /// reading and GetCurrentWord; cleared when that node is deleted or the diagram is cleared.
        /// </summary>
        private dgmNode lastNodeTouched;
        /// <summary>
        /// The last node or note a ChildEntered action reported; Undo and ReadFromCurrentNode use
        /// it only while its Parent is still this diagram.
        /// </summary>
        private Control lastChildEntered;
        private bool _linkState;
        /// <summary>
        /// Scale that zoomValueChanged applies to concept geometry when sizing node controls; 1.0
        /// uses concept coordinates unchanged.
        /// </summary>
        private float _zoom;
        /// <summary>
        /// Crosshair for the next node, kept in scroll-independent coordinates (client point minus
        /// AutoScrollPosition). An X below 0 means there is no crosshair, and code removes it by
        /// setting X to -1.
        /// </summary>
        private Point NewNodePoint = new Point(-1, -1);
        /// <summary>
        /// Side of the square repainted around the crosshair, and the distance from a control edge
        /// inside which MoveNewNodePoint scrolls to keep the crosshair in view.
        /// </summary>
        private const int NewNodePointDim = 33;
        /// <summary>
        /// Client point where the mouse went down, which is the start of the rubber-band rectangle;
        /// an X of -1 means no drag is under way.
        /// </summary>
        private Point FirstSelectPoint = new Point(-1, -1);
        /// <summary>
        /// Horizontal gap between nodes. PositionOneNode and the tree placement in ArrangeNodes add
        /// StrangerXPenalty to it for a 10 pixel gap, while ArrangeTree uses it alone.
        /// </summary>
        private const int SiblingXBuff = 5;
        /// <summary>
        /// Vertical gap between rows and the top margin used by layout and by MakeNearbyNode.
        /// </summary>
        private const int NodeYBuff = 15;
        private const int StrangerXPenalty = 5;
        /// <summary>
        /// Grid steps are the DPI divided by this, so at 96 DPI each arrow move of the crosshair is
        /// 24 pixels.
        /// </summary>
        private const float CrossHairToGridRatio = 4f;
        /// <summary>
        /// Half the length of each crosshair arm drawn in OnPaint.
        /// </summary>
        private const int CrosshairRadius = 16;
        private Cursor linkCursor;
        /// <summary>
        /// Crosshair step sizes in pixels; both are -1 until the first OnPaint computes them from
        /// the Graphics DPI.
        /// </summary>
        private short GridYDim = -1;
        private short GridXDim = -1;
        /// <summary>
        /// The last rubber-band rectangle drawn, in client coordinates, kept so the next draw can
        /// erase it; an X of -1 means none is on screen.
        /// </summary>
        private Rectangle SelectRect;
        /// <summary>
        /// _fitToPage and _printPageNum carry PrintDiagram's settings into the PrintDgmPage calls
        /// that follow; the page number counts the tiles printed so far.
        /// </summary>
        private bool _fitToPage;
        private int _printPageNum;
        /// <summary>
        /// Passed as RepeatLimit to the bookmark inserter when a caption is read aloud.
        /// </summary>
        private const int MaxWordInCaption = 4;
        /// <summary>
        /// Speech engine for the reading methods, each of which returns early while it is null.
        /// </summary>
        private TTSLib.RefereedVoice _readingRef;
        private AxTTSLib.AxInsertMarks _insertMarks;
        /// <summary>
        /// Node whose text is being read; BookmarkEvent highlights its words and SpeechStoppedEvent
        /// clears it.
        /// </summary>
        private dgmNode SpeakingNode;
        /// <summary>
        /// Client point of the last right-button press; PasteCache uses it as the paste origin when
        /// nothing is selected and no crosshair is set.
        /// </summary>
        private Point RMBPoint;
        /// <summary>
        /// Link the user selected. While it is set no node is selected, and DeleteSelection removes
        /// the link instead of nodes.
        /// </summary>
        private dgmLink _SelectedLink;
        /// <summary>
        /// _rtbStart and _brtbWrapped are the traversal state shared by GetFirstRTBSpot and
        /// GetNextRTB: the box the pass began in, and whether the pass has wrapped past the end of
        /// the node list.
        /// </summary>
        private RichTextBox _rtbStart;
        private bool _brtbWrapped;
        /// <summary>
        /// Prototype link from the selected node with no child, shown while LinkState is true;
        /// OnMouseMove feeds it mouse moves, and a drag that ends on a node turns it into a real
        /// link.
        /// </summary>
        private dgmLink dgmPTest;

        public Diagram()
        {
            // InitializeComponent runs first so the designer settings (AllowDrop, AutoScroll and
            // the event wiring) are in place before anything else.
            InitializeComponent();
            this.dgmNodeList = new List<dgmNode>();
            // Loads dgmLink3.cur as a manifest resource scoped to this type's namespace; it
            // becomes the cursor while LinkState is true.
            linkCursor = new Cursor(GetType(), "dgmLink3.cur");
            this.CMUndo = new ConceptMapUndo();
            // These defaults reach new nodes through CreateDefaultConceptNode; SetAllDefaults can
            // copy them from a selected node.
            this._defaultSize = new Size(180, 74);
            this._defaultEdgeColor = System.Drawing.SystemColors.ActiveBorder;
            this._defaultFillColor = Color.FromArgb(72, 209, 204);
            this._defaultShape = NodeShape.RoundedRectangle;
            this._defaultTextColor = System.Drawing.SystemColors.ActiveCaptionText;
            this._defaultFont = new Font("arial", 12f);
            this._zoom = 1.0F;
        }

        /// <summary>
        /// The events below are raised for the host: selection, link state and rapid-fire changes,
        /// requests for the shared copy cache, commands the diagram passes outward, and activity in
        /// child rich text boxes.
        /// </summary>
        public event SelectionChangedEvent SelectionChanged;

        public event LinkStateChangedEvent LinkStateChanged;

        public event RapidFireStateChangedEvent RapidFireStateChanged;

        public event CMCacheRequestEvent CMCacheRequest;

        public event ExternalRequestEvent ExternalRequest;

        public event RTBCaretMoveEvent RTBCaretMove;

        public event RTBLeaveEvent RTBLeave;

        public event RTBKeyDownEvent RTBKeyDown;

        public event RTBKeyPressEvent RTBKeyPress;

        public event RTBDoubleClickEvent RTBDoubleClick;

        public event HighlightWordEvent HighlightWord;

        public ConceptMap conceptMap
        {
            set
            {

                // Clear disposes every old child control before the new map is shown, so no
                // control from the previous map remains.
                this.Clear();
                this._cm = value;
                if (this._cm != null)
                {
                    // Assigning BackColor fires OnBackColorChanged, which pushes an undo point.
                    // The loop pops any such points, so loading a map, including one restored by
                    // Undo, adds no history.
                    int iUndoCount = this.UndoCount;
                    this.BackColor = Color.FromArgb(_cm.BackColorInt);
                    while (this.UndoCount > iUndoCount)
                        this.UnsetUndoPoint();

                    // Builds controls for every concept, placing unplaced ones first.
                    this.BuildNodeList();
                }

            }
            get
            {
                return this._cm;
            }
        }

        public bool LinkState
        {
            set
            {
                // Only real transitions act, so repeated assignments neither build a second
                // prototype nor raise LinkStateChanged again.
                if (value != _linkState)
                {
                    _linkState = value;
                    if (value == true)
                    {
                        // Precondition: a node must be selected. The keyboard path toggles link
                        // state only with exactly one selected node and at least two nodes in the
                        // diagram.
                        dgmNode dn = this.GetFirstSelectedNode();
                        // The prototype has a null child and is registered as a child of its
                        // parent like a real link, so it is drawn and can follow the mouse.
                        dgmPTest = new dgmLink(dn, null, true);
                        dn.AddChild(dgmPTest);
                        this.AddControlWithHack(dgmPTest);
                        Invalidate(dgmPTest.Bounds);
                        Cursor = linkCursor;
                    }
                    else
                    {
                        if (dgmPTest != null)
                        {
                            // The prototype's parent goes to AddOrDeleteLink with a null child,
                            // the same child the prototype was built with, before the reference is
                            // dropped.
                            AddOrDeleteLink(dgmPTest.ParentNode, null);
                            dgmPTest = null;
                        }
                        Cursor = Cursors.Default;
                    }
                    // Raised after the cursor and prototype are updated, for both directions.
                    if (this.LinkStateChanged != null)
                        this.LinkStateChanged();
                }
            }
            get
            {
                return this._linkState;
            }
        }

        public NodeShape DefaultShape
        {
            get
            {
                return this._defaultShape;
            }
            set
            {
                this._defaultShape = value;
            }
        }

        public Color DefaultEdgeColor
        {
            get
            {
                return this._defaultEdgeColor;
            }
            set
            {
                this._defaultEdgeColor = value;
            }
        }

        public Color DefaultFillColor
        {
            get
            {
                return this._defaultFillColor;
            }
            set
            {
                this._defaultFillColor = value;
            }
        }

        public Color DefaultTextColor
        {
            get
            {
                return this._defaultTextColor;
            }
            set
            {
                this._defaultTextColor = value;
            }
        }

        public Font DefaultTextFont
        {
            get
            {
                return this._defaultFont;
            }
            set
            {
                this._defaultFont = value;
            }
        }

        public Size DefaultNodeSize
        {
            get
            {
                return this._defaultSize;
            }
            set
            {
                this._defaultSize = value;
            }
        }

        public int NodeCount
        {
            get
            {
                return this.dgmNodeList.Count;
            }
        }

        public bool RapidFire
        {
            set
            {
                // Rapid-fire mode belongs to a single node. Setting it with zero or several
                // selected nodes does nothing, and reading it then gives false.
                if (this.SelectionCount() == 1)
                    this.GetFirstSelectedNode().RapidFire = value;
            }
            get
            {
                return (this.SelectionCount() == 1 && this.GetFirstSelectedNode().RapidFire);
            }
        }

        public int UndoCount
        {
            get
            {
                return this.CMUndo.UndoCount;
            }
        }

        public int UndoLimit
        {
            set
            {
                this.CMUndo.UndoLimit = value;
            }
            get
            {
                return this.CMUndo.UndoLimit;
            }
        }

        public TTSLib.RefereedVoice ReadingRef
        {
            set
            {
                this._readingRef = value;
            }
            get
            {
                return this._readingRef;
            }
        }

        public AxTTSLib.AxInsertMarks InsertMarks
        {
            set
            {
                this._insertMarks = value;
            }
        }

        public float Zoom
        {
            get
            {
                return this._zoom;
            }
            set
            {
                // Rescaling runs only on a real change; zoomValueChanged resizes every node
                // control.
                if (value != _zoom)
                {
                    _zoom = value;
                    zoomValueChanged();
                }
            }
        }

        public bool LinkSelected
        {
            get
            {
                return (_SelectedLink != null);
            }
        }

        //returns the bounds of the smallest rectangle which encloses all node and note // images, in the diagram's own coordinate system

        public Rectangle DgmBounds
        {
            get
            {
                // Starts left and top at Int32.MaxValue and right and bottom at 0, then widens
                // with each node and its open note. Example: nodes spanning (20, 30)-(200, 104)
                // and (250, 10)-(430, 84) give a rectangle at (20, 10) sized 410 by 94.
                int iLeftEdge, iRightEdge, iTopEdge, iBottomEdge;
                iLeftEdge = iTopEdge = Int32.MaxValue;
                iRightEdge = iBottomEdge = 0;
                foreach (dgmNode dn in this.dgmNodeList)
                {
                    if (dn.Left < iLeftEdge)
                        iLeftEdge = dn.Left;
                    if (dn.Right > iRightEdge)
                        iRightEdge = dn.Right;
                    if (dn.Top < iTopEdge)
                        iTopEdge = dn.Top;
                    if (dn.Bottom > iBottomEdge)
                        iBottomEdge = dn.Bottom;

                    dgmNote dgmN = dn.GetOpenNote;
                    if (dgmN != null)
                    {
                        if (dgmN.Left < iLeftEdge)
                            iLeftEdge = dgmN.Left;
                        if (dgmN.Right > iRightEdge)
                            iRightEdge = dgmN.Right;
                        if (dgmN.Top < iTopEdge)
                            iTopEdge = dgmN.Top;
                        if (dgmN.Bottom > iBottomEdge)
                            iBottomEdge = dgmN.Bottom;
                    }
                }

                return new Rectangle(iLeftEdge, iTopEdge, iRightEdge - iLeftEdge, iBottomEdge - iTopEdge);
            }
        }

        public bool TextSelected
        {
            get
            {
                // Only an active node or note can report selected text; any other active control,
                // or none, gives false.
                if (this.ActiveControl != null)
                {
                    if (this.ActiveControl is dgmNode)
                        return ((dgmNode)this.ActiveControl).TextSelected;
                    else if (this.ActiveControl is dgmNote)
                        return ((dgmNote)this.ActiveControl).TextSelected;
                }
                return false;
            }
        }

        public bool EditInProgress
        {
            get
            {
                if (this.ActiveControl != null)
                {
                    // An active note always counts as editing; a node reports its own state.
                    if (this.ActiveControl is dgmNode)
                        return ((dgmNode)this.ActiveControl).EditInProgress;
                    else if (this.ActiveControl is dgmNote)
                        return true;
                }
                return false;
            }
        }

        public Rectangle GetDgmBounds()
        {
            return DgmBounds;
        }

        public bool PossibleLinkTarget(ConceptNode node)
        {
            // While linking, any node except the one the prototype starts from can become the
            // child; outside link state no node can.
            if (!this.LinkState)
                return false;
            if (this.dgmPTest.ParentNode.Node == node)
                return false;
            return true;
        }

        public void CommitRTBChange(RichTextBox rtb)
        {
            // Searches each node and its open note for the owner of the box and commits on the
            // first match; a box owned by neither is ignored.
            foreach (dgmNode dn in dgmNodeList)
            {
                if (dn.RTB == rtb)
                {
                    dn.CommitRTBChange();
                    return;
                }
                dgmNote dgmN = dn.GetOpenNote;
                if (dgmN != null && dgmN.RTB == rtb)
                {
                    dgmN.CommitRTBChange();
                    return;
                }
            }
        }

        public void GetFirstRTBSpot(out RichTextBox rtb, out int pos)
        {
            // Chooses where a pass over all rich text boxes starts: the active note, else the
            // active node, else the first node, and returns its caret position. With no nodes it
            // returns null and 0 and leaves the traversal fields unchanged.
            dgmNote dgmN;
            if (this.ActiveControl is dgmNote)
            {
                dgmN = (dgmNote)this.ActiveControl;
                rtb = dgmN.RTB;
                pos = rtb.SelectionStart;
                _rtbStart = rtb;
                _brtbWrapped = true; //end is the first spot, no wrap needed
                return;
            }
            dgmNode dn;
            if (this.ActiveControl is dgmNode)
                dn = (dgmNode)this.ActiveControl;
            else if (dgmNodeList.Count > 0)
                dn = dgmNodeList[0];
            else
                dn = null;
            if (dn == null)
            {
                rtb = null;
                pos = 0;
                return;
            }
            rtb = dn.RTB;
            pos = rtb.SelectionStart;
            _rtbStart = rtb;
            _brtbWrapped = false;
        }

        public void GetNextRTB(ref RichTextBox rtb)
        {
            // Visits boxes in list order, each node's box followed by its open note's box, and
            // wraps to the first node's box once. Example with nodes A (note open) and B, starting
            // at B: the calls give A, then A's note, then null on reaching B again. A null input
            // stays null.
            if (rtb == null)
                return;

            // Once the pass has wrapped, arriving back at the starting box ends it.
            if (_brtbWrapped && rtb == _rtbStart)
            {
                rtb = null;
                return;
            }

            bool bFoundPrevRTB = false;
            RichTextBox nextRTB = null;
            foreach (dgmNode dn in dgmNodeList)
            {
                if (bFoundPrevRTB)
                {
                    nextRTB = dn.RTB;
                    break;
                }
                if (rtb == dn.RTB)
                    bFoundPrevRTB = true;
                dgmNote dgmN = dn.GetOpenNote;
                if (dgmN != null)
                {
                    if (bFoundPrevRTB)
                    {
                        nextRTB = dgmN.RTB;
                        break;
                    }
                    if (rtb == dgmN.RTB)
                        bFoundPrevRTB = true;
                }
            }
            // The previous box was the last one in the list, so the pass wraps to the first node.
            // A box not found in the list gives null.
            if (nextRTB == null && bFoundPrevRTB && dgmNodeList.Count > 0)
            {
                nextRTB = dgmNodeList[0].RTB;
                _brtbWrapped = true;
            }

            if (_brtbWrapped && nextRTB == _rtbStart)
                nextRTB = null;

            rtb = nextRTB;
        }

        public void PrintDiagram(System.Drawing.Printing.PrintDocument pd, short orientation, bool boolFitToPage)
        {
            // Portrait lets the diagram's shape decide: taller than wide, or square, prints
            // portrait and wider prints landscape. Landscape forces landscape, and any other value
            // forces portrait. The page count restarts at 0 for the PrintDgmPage calls that
            // follow.
            Rectangle rtRect = DgmBounds;

            if (orientation == DgmPrintOrientation.Portrait)
            {
                if (rtRect.Height >= rtRect.Width)
                    pd.DefaultPageSettings.Landscape = false;
                else
                    pd.DefaultPageSettings.Landscape = true;
            }
            else if (orientation == DgmPrintOrientation.Landscape)
                pd.DefaultPageSettings.Landscape = true;
            else
                pd.DefaultPageSettings.Landscape = false;

            this._fitToPage = boolFitToPage;
            this._printPageNum = 0;
        }

        public void PrintDgmPage(object Sender, System.Drawing.Printing.PrintPageEventArgs e)
        {
            // Printing reuses each link's and node's print method by wrapping the printer Graphics
            // and margin bounds in a PaintEventArgs.
            Rectangle rtRect = DgmBounds;
            PaintEventArgs pea =
                new PaintEventArgs(e.Graphics, e.MarginBounds);

            float dX = 0, dY = 0;
            Region rgSaveClip = pea.Graphics.Clip;
            // Fit to page puts everything on one page and only ever shrinks it, since a factor of
            // 1 or more leaves PageScale alone. Example: bounds 1300 by 600 with margins 650 by
            // 900 give factors 0.5 and 1.5, so the page is drawn at 0.5.
            if (this._fitToPage)
            {
                //scale printed image by smaller of the two scaling factors
                float dScale = (float)e.MarginBounds.Width / (float)rtRect.Width;
                float dScaleY = (float)e.MarginBounds.Height / (float)rtRect.Height;
                if (dScale > dScaleY)
                    dScale = dScaleY;
                if (dScale < 1.0F)
                    pea.Graphics.PageScale = dScale;
                //center printed image on page

                pea.Graphics.TranslateTransform(e.MarginBounds.Left - rtRect.Left + 6, e.MarginBounds.Top - rtRect.Top + 6);
            }
            else
            {
                //print the next portion of div image on next page
                int iNumPagesX = (rtRect.Right + e.MarginBounds.Width - 1) / e.MarginBounds.Width;
                // Tiles are numbered across, then down. iNumPagesX is the ceiling of rtRect.Right
                // over the margin width: Right 1500 with width 650 gives 3 columns, so page 4 is
                // row 1, column 1, shifted by dX -650 and dY minus one margin height.
                int iPageY = _printPageNum / iNumPagesX;
                dX = -(_printPageNum % iNumPagesX) * e.MarginBounds.Width;
                dY = -iPageY * e.MarginBounds.Height;
                pea.Graphics.TranslateTransform(dX + e.MarginBounds.Left,
                    dY + e.MarginBounds.Top);
                Region reg;
                reg = rgSaveClip;
                // The clip is this tile's margin area expressed in the translated coordinates, so
                // shapes spilling past the tile are not drawn into the page margins.
                Rectangle rtClip = e.MarginBounds;
                rtClip.Offset((int)-(dX + e.MarginBounds.Left), (int)-(dY
                     + e.MarginBounds.Top));
                reg.Intersect(rtClip);
                pea.Graphics.Clip = reg;
            }
            //print the links

            for (int iLoop = Controls.Count - 1; iLoop >= 0; iLoop--)
            {
                // Links print before nodes, so nodes are drawn over link ends; both loops walk
                // Controls backwards.
                Control c = Controls[iLoop];
                if (c is dgmLink)
                {
                    dgmLink div = (dgmLink)c;
                    div.PrintLink(pea);
                }
            }

            //print the node images

            for (int iLoop = Controls.Count - 1; iLoop >= 0; iLoop--)
            {
                Control c = Controls[iLoop];
                if (c is dgmNode)
                {
                    dgmNode div = (dgmNode)c;
                    div.PrintNode(pea);
                }
            }

            // Restores the clip saved before tiling.
            pea.Graphics.Clip = rgSaveClip;
            if (this._fitToPage)
            {
                e.HasMorePages = false;
            }
            else
            {
                // More pages remain unless the tile just printed reached both the right and the
                // bottom of the diagram; a tile that is not in the last column always asks for
                // another page.
                this._printPageNum++;
                if (-dX + e.MarginBounds.Width >= rtRect.Right)
                {
                    if (-dY + e.MarginBounds.Height > rtRect.Bottom)
                        e.HasMorePages = false;
                    else
                        e.HasMorePages = true;
                }
                else
                    e.HasMorePages = true;
            }
        }

        public void BookmarkEvent(int BookMark)
        {
            if (SpeakingNode != null)
            {
                // Called once per speech bookmark. The node moves its highlight by the bookmark
                // number, and the word it returns is passed to HighlightWord; bookmarks that
                // arrive while nothing is being read are ignored.
                string hw = SpeakingNode.HighlightNextWord(BookMark);
                if (HighlightWord != null)
                    HighlightWord(hw);
            }
        }

        public void SpeechStoppedEvent()
        {
            if (SpeakingNode != null)
            {
                // -1 asks the node to clear its highlight, and listeners receive an empty word.
                SpeakingNode.HighlightNextWord(-1);
                SpeakingNode = null;
                if (HighlightWord != null)
                    HighlightWord("");
            }
        }

        public bool Undo()
        {
            // Text-level undo comes first: the last entered node or note, if still in this
            // diagram, gets to undo its rich text edit. Only when it has nothing to undo does the
            // whole map roll back.
            if (lastChildEntered is dgmNode &&
                lastChildEntered.Parent == this &&
                ((dgmNode)lastChildEntered).RTBUndo())
                return true;

            if (lastChildEntered is dgmNote &&
                lastChildEntered.Parent == this &&
                ((dgmNote)lastChildEntered).RTBUndo())
                return true;

            if (CMUndo.UndoCount == 0)
                return false;
            ConceptMap cm = CMUndo.Undo();
            if (cm == null)
                return false;
            // Assigning through the property rebuilds every control from the restored map and pops
            // any undo point the background colour change pushed.
            conceptMap = cm;
            return true;
        }

        public void ClearUndo()
        {
            CMUndo.ClearUndo();
        }

        public RichTextBox GetActiveRTB()
        {
            if (this.ActiveControl is dgmNode)
                return ((dgmNode)this.ActiveControl).RTB;
            if (this.ActiveControl is dgmNote)
                return ((dgmNote)this.ActiveControl).RTB;
            return null;
        }

        /// <summary>
        /// Nodes created from typing, clicks, arrow keys, pasted text and drops all start from the
        /// current defaults.
        /// </summary>
        public ConceptNode CreateDefaultConceptNode()
        {
            return new
                ConceptNode(_defaultShape, _defaultFillColor, _defaultEdgeColor, _defaultTextColor, _defaultSize.Width, _defaultSize.Height, _defaultFont);
        }

        public void SetAllDefaults()
        {
            // Only a single selection can act as the template; otherwise nothing changes.
            if (this.SelectionCount() == 1)
            {
                dgmNode dn = this.GetFirstSelectedNode();
                this.DefaultShape = dn.Shape;
                this.DefaultFillColor = dn.FillColor;
                this.DefaultEdgeColor = dn.EdgeColor;
                this.DefaultTextColor = dn.TextColor;
                this.DefaultTextFont = dn.TextFont;
                this.DefaultNodeSize = dn.Size;
            }
        }

        public void ApplyAllDefaults()
        {
            // Each Set method pushes its own undo point, so every point after the first is popped
            // again, leaving one undo step for the whole apply.
            if (this.SelectionCount() == 0)
                return;
            SetShape(this.DefaultShape);
            SetFillColor(this.DefaultFillColor);
            UnsetUndoPoint();
            SetEdgeColor(this.DefaultEdgeColor);
            UnsetUndoPoint();
            SetTextColor(this.DefaultTextColor);
            UnsetUndoPoint();
            SetFont(this.DefaultTextFont);
            UnsetUndoPoint();
        }

        public int SelectionCount()
        {
            int iSelectionCount = 0;
            foreach (dgmNode dn in dgmNodeList)
                if (dn.Selected)
                    iSelectionCount++;
            return (iSelectionCount);
        }

        public float CurrentZoom()
        {
            return this._zoom;
        }

        public void OpenOrCloseNote()
        {
            // Toggles the note of each selected node on its own terms.
            foreach (dgmNode dn in dgmNodeList)
                if (dn.Selected)
                    dn.OpenOrCloseNote();
        }

        public void Clear()
        {
            // The controls are copied out before Controls.Clear so they can still be disposed
            // afterwards, because Clear only detaches them. The concept map itself is not touched.
            this.dgmNodeList.Clear();
            Control[] oldControls = new Control[this.Controls.Count];
            this.Controls.CopyTo(oldControls, 0);
            this.Controls.Clear();
            foreach (Control c in oldControls)
                c.Dispose();
            // Drops references to controls that no longer exist.
            this.lastNodeTouched = null;
            this.SpeakingNode = null;
            this.lastChildEntered = null;
        }

        public void AddConcept(ConceptNode cn, bool bSelect)
        {
            // Selecting adds the new node to the current selection; nothing is deselected first.
            AddConcept(cn);
            if (bSelect)
                GetDgmNodeForConcept(cn).Selected = true;
        }

        public void AddConcept(ConceptNode cn)
        {
            // Without a map nothing is added and no undo point is pushed.
            if (_cm == null)
                return;

            // The undo point is taken before the concept enters the map, so Undo removes the
            // concept again.
            SetUndoPoint();
            _cm.AddConcept(cn);

            // A set crosshair places the node and is then used up, its X becoming -1. Left is
            // zeroed before OpticalXMid is read. Example with no scrolling, crosshair (400, 200),
            // OpticalXMid 90 and height 74: Left 310, Top 163. A negative top is clamped to 0.
            if (NewNodePoint.X >= 0)
            {
                cn.Left = 0;
                cn.Left = NewNodePoint.X + AutoScrollPosition.X
                    - cn.OpticalXMid;
                int iTop = NewNodePoint.Y + AutoScrollPosition.Y
                    - cn.Height / 2;
                if (iTop < 0)
                    iTop = 0;
                cn.Top = iTop;
                NewNodePoint.X = -1;
                cn.HasPosition = true;
            }

            // A concept still without a position is placed by PositionOneNode, and the whole map
            // is then shifted if anything went negative.
            VerifyPosition(cn);

            dgmNode dn = new dgmNode(cn, this._zoom);
            dgmNodeList.Add(dn);
            AddControlWithHack(dn);

            // The first node added becomes the anchor for later automatic placement.
            if (lastNodeTouched == null)
                lastNodeTouched = dn;
        }

        /// <summary>
        /// Forgets every stored position and rebuilds, so BuildNodeList runs the full tree
        /// arrangement. Link mode ends and the selection is cleared first, and the undo point keeps
        /// the old layout.
        /// </summary>
        public void Arrange()
        {
            this.LinkState = false;
            this.DeselectAll();
            this.SetUndoPoint();
            this.Clear();
            this.Invalidate();
            foreach (ConceptNode cn in _cm.Nodes)
                cn.HasPosition = false;
            this.BuildNodeList();
        }

        public string GetCurrentWord()
        {
            // The active node supplies the word, else the last touched node; otherwise the result
            // is empty.
            if (this.ActiveControl != null && this.ActiveControl is dgmNode)
                return ((dgmNode)this.ActiveControl).GetCurrentWord();
            if (lastNodeTouched != null)
                return lastNodeTouched.GetCurrentWord();

            return "";
        }

        public void ReadFromCurrentNode()
        {
            // Any speech in progress is stopped before new reading starts.
            if (_readingRef == null)
                return;

            if (_readingRef.IsSpeaking())
                _readingRef.ShutUpAll();

            string sTextToRead = "";
            int iStartHere = 0;
            // Prefers the node or note the pointer last entered, as long as it is still in this
            // diagram; a note is read through its owning node with the note flag set. Otherwise
            // the last touched node is read.
            if (lastChildEntered != null && lastChildEntered.Parent == this)
            {
                dgmNode dn;
                if (lastChildEntered is dgmNote)
                    dn = GetNodeforNote((dgmNote)lastChildEntered);
                else
                    dn = (dgmNode)lastChildEntered;
                sTextToRead = dn.GetCaptionOrSelection(out iStartHere,
                    lastChildEntered is dgmNote);
                SpeakingNode = dn;
            }
            else if (lastNodeTouched != null)
            {
                sTextToRead = lastNodeTouched.GetCaptionOrSelection(out iStartHere, false);
                SpeakingNode = lastNodeTouched;
            }
            // The text passes through the bookmark inserter before it is spoken, and its bookmarks
            // later drive BookmarkEvent. The first word is highlighted at once from iStartHere.
            // With nothing to read, SpeakingNode is cleared so stray bookmarks do nothing.
            if (sTextToRead.Length > 0)
            {
                _insertMarks.RepeatLimit = MaxWordInCaption;
                _insertMarks.FirstMark = iStartHere;
                _insertMarks.Ctltext = sTextToRead;
                sTextToRead = _insertMarks.MarkedText;
                string sFirstWordToHighlight;
                sFirstWordToHighlight = SpeakingNode.HighlightNextWord(iStartHere);
                _readingRef.Speak(sTextToRead);
                if (HighlightWord != null)
                    HighlightWord(sFirstWordToHighlight);
            }
            else
                SpeakingNode = null;
        }

        public void StopReading()
        {
            if (_readingRef == null)
                return;

            if (_readingRef.IsSpeaking())
                _readingRef.ShutUpAll();
        }

        public bool IsReading()
        {
            if (_readingRef == null)
                return false;

            return _readingRef.IsSpeaking();
        }

        public void SetShape(NodeShape Shape)
        {
            // bNeedUndoPoint is true while no undo point has been pushed yet. The call adds exactly one
            // undo point when at least one node is selected and none when nothing is selected. The
            // same pattern holds in the other Set methods.
            bool bNeedUndoPoint = true;
            foreach (dgmNode dn in dgmNodeList)
            {
                if (dn.Selected)
                {
                    if (bNeedUndoPoint)
                    {
                        bNeedUndoPoint = false;
                        SetUndoPoint();
                    }
                    dn.Shape = Shape;
                }
            }
        }
        public void SetFillColor(Color FillColor)
        {
            bool bNeedUndoPoint = true;
            foreach (dgmNode dn in dgmNodeList)
            {
                if (dn.Selected)
                {
                    if (bNeedUndoPoint)
                    {
                        bNeedUndoPoint = false;
                        SetUndoPoint();
                    }
                    dn.FillColor = FillColor;
                }
            }
        }

        public void SetEdgeColor(Color EdgeColor)
        {
            bool bNeedUndoPoint = true;
            foreach (dgmNode dn in dgmNodeList)
            {
                if (dn.Selected)
                {
                    if (bNeedUndoPoint)
                    {
                        bNeedUndoPoint = false;
                        SetUndoPoint();
                    }
                    dn.EdgeColor = EdgeColor;
                }
            }
        }

        public void SetTextColor(Color TextColor)
        {
            bool bNeedUndoPoint = true;
            foreach (dgmNode dn in dgmNodeList)
            {
                if (dn.Selected)
                {
                    if (bNeedUndoPoint)
                    {
                        bNeedUndoPoint = false;
                        SetUndoPoint();
                    }
                    dn.TextColor = TextColor;
                }
            }
        }

        public void SetFont(Font font)
        {
            bool bNeedUndoPoint = true;
            foreach (dgmNode dn in dgmNodeList)
            {
                if (dn.Selected)
                {
                    if (bNeedUndoPoint)
                    {
                        bNeedUndoPoint = false;
                        SetUndoPoint();
                    }
                    dn.TextFont = font;
                }
            }
        }

        /// <summary>
        /// Each style argument is tri-state: -1 keeps that style from the current font, 1 turns it
        /// on and 0 turns it off. An empty name or a size of 0 or less also keeps the current
        /// value. The target is the open note's selection, else the node's edited selection, else
        /// the node's whole font, and a new Font is built only when something differs.
        /// </summary>
        public void SetSelFontData(string fontName, short fontSize, short sBold,
            short sItalic, short sUnderlined)
        {
            bool bNeedUndoPoint = true;
            string fn;
            short fs;
            FontStyle fsty;
            bool bCreate;

            foreach (dgmNode dn in dgmNodeList)
            {
                if (dn.Selected)
                {
                    if (bNeedUndoPoint)
                    {
                        bNeedUndoPoint = false;
                        SetUndoPoint();
                    }
                    Font fnt;
                    dgmNote dgmN = dn.GetOpenNote;
                    if (dgmN != null)
                        fnt = dgmN.SelectionFont;
                    else if (dn.EditInProgress)
                        fnt = dn.SelectionFont;
                    else
                        fnt = dn.TextFont;
                    // A null font from the note or node falls back to the node's whole font, so
                    // the computation below always has a base.
                    if (fnt == null)
                        fnt = dn.TextFont;

                    bCreate = false;

                    if (fontName == "")
                        fn = fnt.FontFamily.Name;
                    else
                    {
                        fn = fontName;
                        if (fn != fnt.FontFamily.Name)
                            bCreate = true;
                    }

                    if (fontSize <= 0)
                        fs = (short)fnt.SizeInPoints;
                    else
                    {
                        fs = fontSize;
                        if (fs != (short)fnt.SizeInPoints)
                            bCreate = true;
                    }

                    // Style is rebuilt from Regular. Example: a current font of Bold and Italic
                    // with sBold 0, sItalic -1 and sUnderlined -1 gives Italic alone, and marks a
                    // change because the bold bit differs.
                    fsty = FontStyle.Regular;

                    if (sBold == -1)
                        fsty |= FontStyle.Bold & fnt.Style;
                    else
                    {
                        if (sBold == 1)
                            fsty |= FontStyle.Bold;
                        if ((fsty & FontStyle.Bold) != (fnt.Style & FontStyle.Bold))
                            bCreate = true;
                    }

                    if (sItalic == -1)
                        fsty |= FontStyle.Italic & fnt.Style;
                    else
                    {
                        if (sItalic == 1)
                            fsty |= FontStyle.Italic;
                        if ((fsty & FontStyle.Italic) != (fnt.Style & FontStyle.Italic))
                            bCreate = true;
                    }
                    if (sUnderlined == -1)
                        fsty |= FontStyle.Underline & fnt.Style;
                    else
                    {
                        if (sUnderlined == 1)
                            fsty |= FontStyle.Underline;
                        if ((fsty & FontStyle.Underline) !=
                            (fnt.Style & FontStyle.Underline))
                            bCreate = true;
                    }


                    // The new font goes to the same target the base font was read from.
                    if (bCreate)
                        if (dgmN != null)
                            dgmN.SelectionFont = new Font(fn, fs, fsty);
                        else if (dn.EditInProgress)
                            dn.SelectionFont = new Font(fn, fs, fsty);
                        else
                            dn.TextFont = new Font(fn, fs, fsty);
                }
            }
        }

        /// <summary>
        /// Merges the fonts of all selected nodes. The first node fixes the values, and any later
        /// node that differs turns that value to unknown ("" for the name, -1 for the rest).
        /// Example: Arial 12 bold and Arial 14 regular give Arial, -1 and -1, while two non-italic
        /// fonts leave sItalic at 0. With no selection every value stays unknown.
        /// </summary>
        public void GetSelFontData(out string fontName, out short fontSize,
            out short sBold, out short sItalic, out short sUnderlined)
        {
            bool bFirstTime = true;
            fontName = "";
            fontSize = -1;
            sBold = -1;
            sItalic = -1;
            sUnderlined = -1;

            foreach (dgmNode dn in dgmNodeList)
            {
                if (dn.Selected)
                {
                    Font fnt;
                    dgmNote dgmN = dn.GetOpenNote;
                    if (dgmN != null)
                        fnt = dgmN.SelectionFont;
                    else if (dn.EditInProgress)
                        fnt = dn.SelectionFont;
                    else
                        fnt = dn.TextFont;
                    // One node without a font makes every value unknown, whatever the other nodes
                    // hold.
                    if (fnt == null)
                    {
                        fontName = "";
                        fontSize = -1;
                        sBold = -1;
                        sItalic = -1;
                        sUnderlined = -1;
                        return; //forget the rest of them
                    }
                    if (bFirstTime)
                    {
                        bFirstTime = false;
                        fontName = fnt.FontFamily.Name;
                        fontSize = (short)fnt.SizeInPoints;
                        if (fnt.Bold)
                            sBold = 1;
                        else
                            sBold = 0;
                        if (fnt.Italic)
                            sItalic = 1;
                        else
                            sItalic = 0;
                        if (fnt.Underline)
                            sUnderlined = 1;
                        else
                            sUnderlined = 0;
                    }
                    else
                    {
                        if (fontName != fnt.FontFamily.Name)
                            fontName = "";
                        if (fontSize != (short)fnt.SizeInPoints)
                            fontSize = -1;
                        // A flag that is already -1 stays -1, since neither branch matches it.
                        if (fnt.Bold && sBold == 0)
                            sBold = -1;
                        else if (!fnt.Bold && sBold == 1)
                            sBold = -1;
                        if (fnt.Italic && sItalic == 0)
                            sItalic = -1;
                        else if (!fnt.Italic && sItalic == 1)
                            sItalic = -1;
                        if (fnt.Underline && sUnderlined == 0)
                            sUnderlined = -1;
                        else if (!fnt.Underline && sUnderlined == 1)
                            sUnderlined = -1;
                    }
                }
            }
        }

        public void DeselectAll()
        {
            foreach (dgmNode dn in dgmNodeList)
                dn.Selected = false;
        }

        public void Copy(ref ConceptMap cmCache)
        {
            // While text is being edited, copying acts on the text of the note or node; only
            // otherwise are the selected nodes copied into the shared cache.
            if (this.ActiveControl != null)
            {
                if (this.ActiveControl is dgmNote)
                {
                    ((dgmNote)this.ActiveControl).Copy();
                    return;
                }
                else if (this.ActiveControl is dgmNode)
                {
                    dgmNode dn = (dgmNode)this.ActiveControl;
                    if (dn.EditInProgress)
                    {
                        dn.Copy();
                        return;
                    }
                }
            }
            if (this.SelectionCount() > 0)
                this.CreateCopyCache(ref cmCache);
        }

        public void DeleteSelection()
        {
            // A selected link takes priority over selected nodes. Deleting it clears _SelectedLink
            // and tells listeners the selection changed.
            if (LinkSelected)
            {
                SetUndoPoint();
                _SelectedLink.ParentNode.DeleteChildDeeply(_SelectedLink.ChildNode);
                _SelectedLink = null;
                if (SelectionChanged != null)
                    SelectionChanged();
                return;
            }

            DeleteSelectedNodes();
        }

        public void Cut(ref ConceptMap cmCache)
        {
            // Text editing takes the cut as with Copy. Otherwise the nodes are copied into the
            // cache and then deleted, and the deletion pushes its own undo point.
            if (this.ActiveControl != null)
            {
                if (this.ActiveControl is dgmNote)
                {
                    ((dgmNote)this.ActiveControl).Cut();
                    return;
                }
                else if (this.ActiveControl is dgmNode)
                {

                    dgmNode dn = (dgmNode)this.ActiveControl;
                    if (dn.EditInProgress)
                    {
                        dn.Cut();
                        return;
                    }
                }
            }
            if (this.SelectionCount() > 0)
            {
                this.CreateCopyCache(ref cmCache);
                DeleteSelectedNodes();
            }
        }

        /// <summary>
        /// Chooses between clipboard text and cached nodes. With several nodes selected only the
        /// cache is pasted, replacing them; an active note or a node being edited takes only text;
        /// a single selected active node not in edit is replaced by the cache and ignores text;
        /// with no selection, text becomes a new node and the cache is used only when there is no
        /// text.
        /// </summary>
        public void Paste(ref ConceptMap cmCache)
        {
            bool bTextInClipboard = Clipboard.ContainsText();

            bool bConceptMapInCache = (cmCache != null && cmCache.Nodes.Count > 0);
            int iSelected = SelectionCount();

            if (iSelected > 1)
            {
                if (bTextInClipboard)
                    return; // we won't paste text clipboard when many nodes selected
                if (bConceptMapInCache)
                    PasteCache(cmCache);
                return;
            }
            if (this.ActiveControl is dgmNote)
            {
                dgmNote dgmN = (dgmNote)this.ActiveControl;
                if (bTextInClipboard)
                    dgmN.Paste();
                return;
            }
            if (iSelected == 1)
            {
                if (this.ActiveControl is dgmNode)
                {
                    dgmNode dn = (dgmNode)this.ActiveControl;
                    if (dn.EditInProgress)
                    {
                        if (bTextInClipboard)
                            dn.Paste();
                        return;
                    }
                    if (bTextInClipboard)
                        return; // we won't paste text clipboard on top of node not in edit
                    if (bConceptMapInCache)
                        PasteCache(cmCache);
                }
                return;
            }
            if (bTextInClipboard)
                TryPaste();
            else if (bConceptMapInCache)
                PasteCache(cmCache);
        }

        public void SelectLevelOrAll(bool doAll)
        {
            // With doAll, an edit in progress selects all of its text, otherwise every node is
            // selected. Without it, exactly one node must be selected, and every node at the same
            // tree depth joins it; Ctrl+Shift+A reaches this case.
            if (doAll)
            {
                if (EditInProgress)
                {
                    if (this.ActiveControl is dgmNode)
                        ((dgmNode)this.ActiveControl).RTB.SelectAll();
                    else if (this.ActiveControl is dgmNote)
                        ((dgmNote)this.ActiveControl).RTB.SelectAll();
                }
                else
                    foreach (dgmNode dn in dgmNodeList)
                        dn.Selected = true;
                return;
            }
            if (SelectionCount() != 1)
                return;

            dgmNode dgmSelected = GetFirstSelectedNode();

            int depth = NodeDepth(dgmSelected);

            foreach (dgmNode dn in dgmNodeList)
                if (NodeDepth(dn) == depth)
                    dn.Selected = true;
        }

        public void CommitAllChanges()
        {
            // Ends rapid-fire mode and commits pending rich text in every node and in every open
            // note.
            RapidFire = false;
            foreach (dgmNode dn in dgmNodeList)
            {
                dn.CommitRTBChange();
                if (dn.GetOpenNote != null)
                    dn.GetOpenNote.CommitRTBChange();
            }
        }

        /// <summary>
        /// Child nodes, notes and links report their events through this one method. Details
        /// carries a payload specific to the action, and each branch casts it to the type it
        /// expects. An action no branch handles falls through to the final return of true.
        /// </summary>
        public bool DiagramChildAction(Control Child, DgmControlAction Action, object Details)
        {
            if (Action == DgmControlAction.MouseClick)
            {
                // For MouseClick, Child must be a dgmNode and Details a bool telling whether the
                // entry came from a drag.
                bool isDrag = (bool)Details;
                dgmNode dn = (dgmNode)Child;
                bool bRetVal = true;
                // A drag that ends on a node while linking completes the link. Link mode ends
                // first, so the LinkState setter handles the prototype while dgmPTest is still
                // set; then an undo point is pushed and the link from the prototype's parent to
                // this node is toggled, so dropping onto an existing child removes that link. Only
                // this case returns false.
                if (isDrag)
                {
                    if (this._linkState && dgmPTest != null)
                    {
                        dgmNode dnpar = dgmPTest.ParentNode;
                        LinkState = false;
                        dgmPTest = null;
                        SetUndoPoint();
                        AddOrDeleteLink(dnpar, dn);
                        bRetVal = false;
                        LinkState = false;
                    }
                    DeselectAll();
                }
                else
                    LinkState = false;

                // Any click on a node removes the crosshair and ends rapid-fire mode, and the
                // clicked node becomes the anchor for automatic placement.
                InvalidateNewNodePoint();
                NewNodePoint.X = -1; //not totally sure if this is right thing to do

                lastNodeTouched = dn;
                RapidFire = false;
                return bRetVal;
            }
            else if (Action == DgmControlAction.NodeSelect)
            {
                // Selecting a node cancels link mode.
                if (((dgmNode)Child).Selected)
                    LinkState = false;
            }
            else if (Action == DgmControlAction.DeleteNode)
            {
                DeleteSelectedNodes();
            }
            else if (Action == DgmControlAction.MoveSelection)
            {
                Point pMoveBy = (Point)Details;
                MoveSelectedNodes(pMoveBy);
            }
            else if (Action == DgmControlAction.SelectionMoved)
            {
                // After a drag move, everything is shifted if any concept now lies left of or
                // above the origin.
                FixNegativeBounds();
            }
            else if (Action == DgmControlAction.SelectionChanged)
            {
                // Link and node selection exclude each other: selecting a link deselects every
                // node, and any other selection change deselects the link.
                if (Child is dgmLink)
                {
                    dgmLink dl = (dgmLink)Child;
                    if (dl.Selected)
                    {
                        DeselectAll();
                        _SelectedLink = dl;
                    }
                    else
                        _SelectedLink = null;
                }
                else
                    DeselectLink();
                if (SelectionChanged != null)
                    SelectionChanged();
            }
            else if (Action == DgmControlAction.ChildEntered)
            {
                lastChildEntered = Child;
                //Need to select a node for note mouse enters.  Problem is that MouseEntered on node
                //not guaranteed to occur first.
                if (Child is dgmNote)
                {
                    // The note's owner becomes the only selected node, and the note takes focus.
                    foreach (dgmNode dn in dgmNodeList)
                        if (dn.GetOpenNote == Child)
                        {
                            dn.Selected = true;
                            dn.GetOpenNote.Focus();
                            dn.GetOpenNote.Select();
                        }
                        else
                            dn.Selected = false;
                }
            }
            else if (Action == DgmControlAction.RapidFireText)
            {
                // Rapid-fire text becomes a new default node linked as a child of the last touched
                // node; the undo point AddConcept pushes covers both the node and the link.
                ConceptNode cn = CreateDefaultConceptNode();
                cn.Caption = (string)Details;
                AddConcept(cn);
                AddOrDeleteLink(lastNodeTouched, GetDgmNodeForConcept(cn));
            }
            else if (Action == DgmControlAction.RapidFireStateChanged)
            {
                if (RapidFireStateChanged != null)
                    RapidFireStateChanged();
            }
            else if (Action == DgmControlAction.KeyPress)
            {
                KeyPressEventArgs e = (KeyPressEventArgs)Details;
                HandleKeyPress(e);
            }
            else if (Action == DgmControlAction.KeyDown)
            {
                KeyEventArgs e = (KeyEventArgs)Details;
                HandleKeyDown(e);
            }
            else if (Action == DgmControlAction.SetUndoPoint)
                SetUndoPoint();

            else if (Action == DgmControlAction.UnsetUndoPoint)
                UnsetUndoPoint();

            else if (Action == DgmControlAction.Undo)
                return this.Undo();

            else if (Action == DgmControlAction.LinkKeyDown)
            {
                // Keys and mouse events forwarded from links go through the same handlers as those
                // on the diagram itself.
                KeyEventArgs e = (KeyEventArgs)Details;
                HandleKeyDown(e);
            }
            else if (Action == DgmControlAction.LinkKeyPress)
            {
                KeyPressEventArgs e = (KeyPressEventArgs)Details;
                HandleKeyPress(e);
            }
            else if (Action == DgmControlAction.LinkMouseClick)
            {
                MouseEventArgs e = (MouseEventArgs)Details;
                OnMouseClick(e);
            }
            else if (Action == DgmControlAction.LinkMouseDown)
            {
                MouseEventArgs e = (MouseEventArgs)Details;
                OnMouseDown(e);
            }
            else if (Action == DgmControlAction.LinkMouseMove)
            {
                MouseEventArgs e = (MouseEventArgs)Details;
                OnMouseMove(e);
            }
            else if (Action == DgmControlAction.LinkMouseUp)
            {
                MouseEventArgs e = (MouseEventArgs)Details;
                OnMouseUp(e);
            }
            else if (Action == DgmControlAction.ChangeParent)
                ChangeParent((dgmLink)Child, (dgmNode)Details);
            else if (Action == DgmControlAction.ChangeChild)
                ChangeChild((dgmLink)Child, (dgmNode)Details);
            else if (Action == DgmControlAction.RTBCaretMoved)
            {
                // Each rich text box action is raised again with the box that belongs to the
                // child, or with null when the child is neither a node nor a note.
                if (RTBCaretMove != null)
                {
                    RichTextBox rtb = GetRTBFromChild(Child);
                    RTBCaretMove(rtb);
                }
            }
            else if (Action == DgmControlAction.RTBLeft)
            {
                if (RTBLeave != null)
                    RTBLeave();
            }
            else if (Action == DgmControlAction.RTBKeyDown)
            {
                if (RTBKeyDown != null)
                {
                    RichTextBox rtb = GetRTBFromChild(Child);
                    RTBKeyDown(rtb, (KeyEventArgs)Details);
                }
            }
            else if (Action == DgmControlAction.RTBKeyPress)
            {
                if (RTBKeyPress != null)
                {
                    RichTextBox rtb = GetRTBFromChild(Child);
                    RTBKeyPress(rtb, (KeyPressEventArgs)Details);
                }
            }
            else if (Action == DgmControlAction.RTBDoubleClick)
            {
                if (RTBDoubleClick != null)
                {
                    RichTextBox rtb = GetRTBFromChild(Child);
                    RTBDoubleClick(rtb);
                }
            }
            else if (Action == DgmControlAction.LinkDeleted)
                EvaluateLinkStates();
            else if (Action == DgmControlAction.LinkCandidateChanged)
            {
                // Only the reporting child keeps its candidate border; every other node loses its
                // own.
                foreach (dgmNode dn in dgmNodeList)
                    if (dn != Child)
                        if (dn.DrawBorder)
                            dn.DrawBorder = false;
            }
            return true; // Most cases, calling control ignores return value.

            // We return true to lower chance of Assert in DLL if unanticipated DgmControlAction.
        }

        private void AddControlWithHack(Control c)
        {
            //There is a bug in Windows.Forms.Control whereby the bounds of a control may be
            //changed during Controls.Add, but adding the same control a second time does not
            //case a further change.
            Rectangle rtSaved = c.Bounds;
            Controls.Add(c);
            c.Bounds = rtSaved;
        }

        private void SetUndoPoint()
        {
            // Saves the whole current map. Callers push before they change the map, so Undo
            // returns to the state before the change.
            CMUndo.SaveStateForUndo(_cm);
        }

        private void UnsetUndoPoint()
        {
            // Drops the newest saved state without restoring it, which lets several pushes be
            // merged into one step.
            CMUndo.RemoveStateForUndo();
        }

        private void MoveSelectedNodes(Point pMoveBy)
        {
            // Offsets the Bounds of every selected node by the same amount.
            foreach (dgmNode dn in dgmNodeList)
                if (dn.Selected)
                {
                    Rectangle rt = dn.Bounds;
                    rt.Offset(pMoveBy);
                    dn.Bounds = rt;
                }
        }

        private void DeselectLink()
        {
            if (_SelectedLink != null)
            {
                _SelectedLink.Selected = false;
                _SelectedLink = null;
            }
        }

        private void DeleteSelectedNodes()
        {
            List<dgmNode> dgmDeleteMe = new List<dgmNode>();
            //foreach loop sometimes loses its place when
            //deleting so we just keep getting the 0th element
            foreach (dgmNode dn in dgmNodeList)
                if (dn.Selected)
                    dgmDeleteMe.Add(dn);
            // One undo point covers the whole deletion, and none is pushed when nothing is
            // selected.
            if (dgmDeleteMe.Count > 0)
                SetUndoPoint();
            while (dgmDeleteMe.Count > 0)
            {
                DeleteNode(dgmDeleteMe[0]);
                dgmDeleteMe.Remove(dgmDeleteMe[0]);
            }
        }

        private void DeleteNode(dgmNode dn)
        {
            // The order matters: link mode ends, a hidden subtree is shown again and every parent
            // and child link is removed before the concept leaves the map and the control leaves
            // the diagram. The while loops end only when each delete removes the link at index 0
            // from its list.
            LinkState = false;
            if (dn.SubtreeHidden())
                dn.HideOrShowSubtree();
            while (dn.Parents.Count > 0)
                dn.DeleteParentDeeply(dn.Parents[0].ParentNode);
            while (dn.Children.Count > 0)
                dn.DeleteChildDeeply(dn.Children[0].ChildNode);
            this._cm.DeleteConcept(dn.Node);
            this.dgmNodeList.Remove(dn);
            this.Controls.Remove(dn);
            // Clears the cached references to the removed node.
            if (lastNodeTouched == dn)
                lastNodeTouched = null;
            if (lastChildEntered == dn)
                lastChildEntered = null;
            if (SpeakingNode == dn)
                SpeakingNode = null;
            this.Invalidate(dn.Bounds);
        }

        /// <summary>
        /// Returns null when no node has this note open.
        /// </summary>
        private dgmNode GetNodeforNote(dgmNote nt)
        {
            foreach (dgmNode dgmN in dgmNodeList)
                if (dgmN.GetOpenNote == nt)
                    return dgmN;

            return null;
        }

        /// <summary>
        /// Fills the shared cache with clones of the selected nodes in dgmNodeList order, so the
        /// nth selected node is cache node n. The system clipboard is cleared, so Paste then finds
        /// no text and takes the cache.
        /// </summary>
        private void CreateCopyCache(ref ConceptMap cmCache)
        {
            Clipboard.Clear();
            cmCache.Clear();

            foreach (dgmNode dn in dgmNodeList)
                if (dn.Selected)
                {
                    ConceptNode cn = dn.Node.KindOfClone();
                    cmCache.AddConcept(cn);
                }
            // Shifts the clones so their combined top-left is (0, 0): selected nodes at (100, 50)
            // and (300, 80) become (0, 0) and (200, 30).
            int iLeft = Int32.MaxValue;
            int iTop = Int32.MaxValue;
            foreach (ConceptNode cn in cmCache.Nodes)
            {
                if (cn.Top < iTop)
                    iTop = cn.Top;
                if (cn.Left < iLeft)
                    iLeft = cn.Left;
            }
            if (iTop != 0 || iLeft != 0)
                foreach (ConceptNode cn in cmCache.Nodes)
                {
                    cn.Top = cn.Top - iTop;
                    cn.Left = cn.Left - iLeft;
                }

            // Copies only links whose parent and child are both selected. iIndex counts the
            // selected parents seen so far and iChildIndex is the child's rank among selected
            // nodes, which gives both positions in the cache.
            int iIndex = 0;
            foreach (dgmNode dnParent in dgmNodeList)
                if (dnParent.Selected)
                {
                    foreach (dgmLink dl in dnParent.Children)
                        if (dl.ChildNode.Selected)
                        {
                            int iChildIndex = 0;
                            foreach (dgmNode dnC in dgmNodeList)
                                if (dnC.Selected)
                                {
                                    if (dnC == dl.ChildNode)
                                        break;
                                    iChildIndex++;
                                }
                            bool isTreeLink;

                            cmCache.LinkConcepts(cmCache.Nodes[iIndex],
                                cmCache.Nodes[iChildIndex], out isTreeLink);
                        }
                    iIndex++;
                }
        }

        private void PasteCache(ConceptMap cmCache)
        {
            // The paste origin is the top-left of the current selection, which the pasted nodes
            // replace; else the crosshair, which is used up here; else the last right-click point.
            Point pRefPoint = new Point(Int32.MaxValue, Int32.MaxValue);

            foreach (dgmNode dn in dgmNodeList)
                if (dn.Selected)
                {
                    if (dn.Left < pRefPoint.X)
                        pRefPoint.X = dn.Left;
                    if (dn.Top < pRefPoint.Y)
                        pRefPoint.Y = dn.Top;
                }
            if (pRefPoint.X == Int32.MaxValue)
            {
                if (NewNodePoint.X >= 0)
                {
                    pRefPoint.X = NewNodePoint.X + AutoScrollPosition.X;
                    pRefPoint.Y = NewNodePoint.Y + AutoScrollPosition.Y;
                    InvalidateNewNodePoint();
                    NewNodePoint.X = -1;
                }
                else
                {
                    pRefPoint.X = RMBPoint.X;
                    pRefPoint.Y = RMBPoint.Y;
                }
            }

            // Deleting the selection pushes the undo point, so a point is pushed here only when
            // nothing is selected.
            if (SelectionCount() != 0)
                DeleteSelectedNodes();
            else
                SetUndoPoint();

            // Cache node k lands at _cm.Nodes[iFirstNewNode + k], and the link loop below relies
            // on this to map cache links onto the new concepts.
            int iFirstNewNode = _cm.Nodes.Count;
            foreach (ConceptNode cnTemp in cmCache.Nodes)
            {
                // The cache keeps its own nodes, so the same contents can be pasted more than
                // once.
                ConceptNode cn = cnTemp.KindOfClone();
                cn.Top += pRefPoint.Y;
                cn.Left += pRefPoint.X;
                _cm.Nodes.Add(cn);
            }

            //Null new links messes up if duplicate existing links
            int iParent = iFirstNewNode;
            foreach (ConceptNode cnFrom in cmCache.Nodes)
            {
                foreach (ConceptLink cl in cnFrom.Children)
                {
                    int iChild = iFirstNewNode;
                    foreach (ConceptNode cnChild in cmCache.Nodes)
                    {
                        if (cnChild == cl.ConnectedConceptNode)
                            break;
                        iChild++;
                    }
                    bool bDontCare;
                    _cm.LinkConcepts(_cm.Nodes[iParent], _cm.Nodes[iChild], out bDontCare);
                }
                iParent++;
            }

            // Controls are built for the new concepts only, then their links are built from the
            // concept links, and the pasted nodes end up selected.
            int iFirstNewDgmNode = dgmNodeList.Count;

            for (int i = iFirstNewNode; i < _cm.Nodes.Count; i++)
            {
                dgmNode dn = new dgmNode(_cm.Nodes[i], this._zoom);
                dgmNodeList.Add(dn);
                AddControlWithHack(dn);
            }
            for (int i = iFirstNewDgmNode; i < dgmNodeList.Count; i++)
            {
                dgmNode dgmN = dgmNodeList[i];
                foreach (ConceptLink cl in dgmN.Node.Children)
                {
                    dgmNode dgmChild = GetDgmNodeForConcept(cl.ConnectedConceptNode);
                    dgmLink dl = new dgmLink(dgmN, dgmChild, cl.IsTreeLink);
                    dgmN.AddChild(dl);
                    this.AddControlWithHack(dl);
                }
                dgmN.Selected = true;
            }
        }

        /// <summary>
        /// Toggles a link. An existing parent-to-child link is removed and the remaining links are
        /// re-evaluated; otherwise the map decides whether the link is made and whether it is a
        /// tree link, and a control is added only if it was made. No undo point is pushed here;
        /// callers push one when they need it.
        /// </summary>
        private void AddOrDeleteLink(dgmNode dnParent, dgmNode dn)
        {
            if (dnParent.HasThisChild(dn))
            {
                dnParent.DeleteChildDeeply(dn);
                EvaluateLinkStates();
                return;
            }

            bool isTreeLink;
            if (_cm.LinkConcepts(dnParent.Node, dn.Node, out isTreeLink))
            {
                dgmLink dl = new dgmLink(dnParent, dn, isTreeLink);
                dnParent.AddChild(dl);

                AddControlWithHack(dl);
                Invalidate(dl.Bounds);
            }
        }

        /// <summary>
        /// After a link is removed, a non-tree link becomes a tree link when _cm.TreeContains(child
        /// concept, parent concept) is false.
        /// </summary>
        private void EvaluateLinkStates()
        {
            foreach (dgmNode dn in dgmNodeList)
                foreach (dgmLink dl in dn.Children)
                    if (!dl.TreeLink)
                        if (!this._cm.TreeContains(dl.ChildNode.Node, dn.Node))
                            dl.TreeLink = true;
        }

        /// <summary>
        /// Moves a link's child under a new parent: the old link is removed first, and the new one
        /// appears only if the map accepts it.
        /// </summary>
        private void ChangeParent(dgmLink dl, dgmNode dnPar)
        {
            dl.ParentNode.DeleteChildDeeply(dl.ChildNode);

            bool isTreeLink;
            if (_cm.LinkConcepts(dnPar.Node, dl.ChildNode.Node, out isTreeLink))
            {
                dgmLink dlNew = new dgmLink(dnPar, dl.ChildNode, isTreeLink);
                dnPar.AddChild(dlNew);

                AddControlWithHack(dlNew);
                Invalidate(dlNew.Bounds);
            }
        }

        /// <summary>
        /// Works like ChangeParent but keeps the parent and swaps in a new child.
        /// </summary>
        private void ChangeChild(dgmLink dl, dgmNode dnChild)
        {
            dl.ParentNode.DeleteChildDeeply(dl.ChildNode);

            bool isTreeLink;
            if (_cm.LinkConcepts(dl.ParentNode.Node, dnChild.Node, out isTreeLink))
            {
                dgmLink dlNew = new dgmLink(dl.ParentNode, dnChild, isTreeLink);
                dl.ParentNode.AddChild(dlNew);

                AddControlWithHack(dlNew);
                Invalidate(dlNew.Bounds);
            }
        }

        private dgmNode GetFirstSelectedNode()
        {
            foreach (dgmNode dn in dgmNodeList)
                if (dn.Selected)
                    return (dn);
            return (null);
        }

        private void BuildNodeList()
        {
            // Positions are settled first so each dgmNode is built from a placed concept.
            VerifyPositions();
            foreach (ConceptNode cn in _cm.Nodes)
            {
                dgmNode dn = new dgmNode(cn, this._zoom);
                dgmNodeList.Add(dn);
                AddControlWithHack(dn);
                dn.LoadNote();
            }

            // HasThisChild keeps a parent-child pair from getting a second control when the
            // concept links list it more than once.
            foreach (dgmNode dnPar in dgmNodeList)
                foreach (ConceptLink cl in dnPar.Node.Children)
                {
                    dgmNode dn = GetDgmNodeForConcept(cl.ConnectedConceptNode);
                    if (!dnPar.HasThisChild(dn))
                    {
                        dgmLink dl = new dgmLink(dnPar, dn, cl.IsTreeLink);
                        dnPar.AddChild(dl);
                        this.AddControlWithHack(dl);
                        Invalidate(dl.Bounds);
                    }
                }

            // The first node becomes the placement anchor, and it takes focus only when the
            // diagram is visible.
            if (dgmNodeList.Count > 0)
            {
                lastNodeTouched = dgmNodeList[0];
                if (this.Visible)
                {
                    this.ActiveControl = lastNodeTouched;

                    if (ActiveControl != null)
                        ActiveControl.Focus();
                }
            }
            // Moves focus to an on-screen node if the focused one is off screen.
            EnsureVisibleFocus();
        }

        private void VerifyPosition(ConceptNode cn)
        {
            // Concepts that already have a position are left where they are.
            if (cn.HasPosition)
                return;
            PositionOneNode(cn);
            FixNegativeBounds();
        }

        private void FixNegativeBounds()
        {
            // Both minima start at 0, so only negative positions trigger a move. Example: a
            // leftmost Left of -20 and a topmost Top of 5 shift every concept and node by (20, 0).
            int iLeftMost = 0, iTopMost = 0;
            foreach (ConceptNode cn in _cm.Nodes)
            {
                if (iLeftMost > cn.Left)
                    iLeftMost = cn.Left;
                if (iTopMost > cn.Top)
                    iTopMost = cn.Top;
            }
            if (iLeftMost < 0 || iTopMost < 0)
                MoveAllNodes(-iLeftMost, -iTopMost);
        }
        private void MoveAllNodes(int xOff, int yOff)
        {
            // Moves both the concepts and their controls so they stay in step.
            foreach (ConceptNode cn in _cm.Nodes)
            {
                cn.Left = cn.Left + xOff;
                cn.Top = cn.Top + yOff;
            }
            foreach (dgmNode dn in dgmNodeList)
            {
                dn.Left = dn.Left + xOff;
                dn.Top = dn.Top + yOff;
            }
        }
        private void VerifyPositions()
        {
            // doArrange stays true only if no concept has a position, which includes an empty map,
            // and doNothing only if all have one. If none is placed, ArrangeNodes runs; if some
            // are placed, PositionOneNode places the others in RCLEnumerator order; if all are
            // placed, nothing moves. The negative shift runs in every case.
            bool doArrange = true;
            bool doNothing = true;

            foreach (ConceptNode cn in _cm.Nodes)
                if (cn.HasPosition)
                    doArrange = false;
                else
                    doNothing = false;
            if (doArrange)
                ArrangeNodes();
            else if (!doNothing)
            {
                RCLEnumerator iterator = new RCLEnumerator(_cm.Nodes);
                while (iterator.MoveNext())
                {
                    ConceptNode cn = iterator.Current;
                    if (!cn.HasPosition)
                        PositionOneNode(cn);
                }
            }
            FixNegativeBounds();
        }

        /// <summary>
        /// Anchors the node below its tree parent when that parent is placed, otherwise below the
        /// last touched node; with neither, the node goes to the top centre.
        /// </summary>
        private void PositionOneNode(ConceptNode cn)
        {
            int iXMid;
            int iBottom;

            ConceptNode cnTreeParent = cn.GetTreeParent();

            if (cnTreeParent != null && cnTreeParent.HasPosition)
            {
                iXMid = cnTreeParent.Left + cnTreeParent.Width / 2;
                iBottom = cnTreeParent.Bottom + NodeYBuff;
            }
            else if (lastNodeTouched != null)
            {
                iXMid = lastNodeTouched.Left + lastNodeTouched.Width / 2;
                iBottom = lastNodeTouched.Bottom + NodeYBuff;
            }
            else
            {
                cn.Top = NodeYBuff;
                // With no anchor the node sits NodeYBuff from the top, centred on Left + Width / 2
                // of this control.
                cn.Left = Left + Width / 2 - (cn.Width / 2);
                cn.HasPosition = true;
                return;
            }

            // Tries rows of growing length below the anchor: row k has k+1 slots centred on the
            // anchor's middle, spaced one node width plus 10 apart, and the first slot free of
            // placed nodes wins. Example with width 180 and anchor middle 400: row 1 tries X 215
            // and 405, and row 2, one node height plus 15 lower, tries 120, 310 and 500.
            int iRowIndex = 0;
            while (true)
            {
                iRowIndex++;
                int iRowSize = iRowIndex + 1;
                Rectangle tryRect = cn.Bounds;
                tryRect.Y = iBottom + (iRowIndex - 1) * (cn.Height + NodeYBuff);
                //Try a line of iRowSize -- shifting each spot by -XBuff -- if this
                //runs out of space then we do a new possibly
                //larger line at next y ,otherwise we used one of those spots

                tryRect.X = iXMid - ((iRowSize * cn.Width + (iRowSize - 1) * (SiblingXBuff + StrangerXPenalty)) / 2);
                for (int i = 0; i < iRowSize; i++)
                {
                    if (AreaIsEmpty(tryRect))
                    {
                        cn.Bounds = tryRect;
                        cn.HasPosition = true;
                        return;
                    }
                    tryRect.X += cn.Width + SiblingXBuff + StrangerXPenalty;
                }
            }
        }

        /// <summary>
        /// Only placed concepts can block a spot; unplaced ones are ignored.
        /// </summary>
        private bool AreaIsEmpty(Rectangle tryRect)
        {
            foreach (ConceptNode cn in _cm.Nodes)
                if (cn.HasPosition)
                    if (tryRect.IntersectsWith(cn.Bounds))
                        return false;
            return true;
        }

        private void ArrangeNodes()
        {
            Rectangle rtUnionRect = new Rectangle();
            Rectangle rtLastRect = new Rectangle();
            int iTreeCnt = 0;
            // Each concept that is not a tree child roots its own layout with fresh per-depth
            // right edges, so each tree is laid out from x 0 and moved afterwards.
            foreach (ConceptNode cn in _cm.Nodes)
                if (!cn.IsTreeChild())
                {
                    //rowTops==what should cn.Top be forr evr.Depth!

                    List<int> rightEdges = new List<int>();
                    List<int> rowTops = new List<int>();
                    GetRowHeightsForTree(cn, ref rowTops, 0);
                    // rowTops first holds the tallest node at each depth and is then turned into
                    // cumulative tops: heights 74, 74 and 100 give 15, 104 and 193.
                    int runningTop = NodeYBuff;
                    for (int i = 0; i < rowTops.Count; i++)
                    {
                        int height = rowTops[i];
                        rowTops[i] = runningTop;
                        runningTop += height + NodeYBuff;

                    }
                    ArrangeTree(cn, 0, ref rightEdges, rowTops);
                    Rectangle rtTree = GetTreeRectangle(cn);
                    // The first tree stays where it was laid out, and the second is moved to the
                    // right of it, 10 pixels past the union. From the third on, the union's aspect
                    // compared with the control's chooses the spot: if the union is relatively
                    // wider the tree goes below the last one, otherwise to its right at the top.
                    // If that rectangle meets any placed node, the tree goes to the right of the
                    // whole union instead.
                    if (iTreeCnt == 0)
                        rtUnionRect = rtTree; //top tree is all we know
                    else if (iTreeCnt == 1) //second tree broadside the first
                    {
                        MoveTree(cn, rtUnionRect.Right + SiblingXBuff + StrangerXPenalty, 0);
                        rtTree.Offset(rtUnionRect.Right + SiblingXBuff + StrangerXPenalty, 0);
                        rtUnionRect = Rectangle.Union(rtUnionRect, rtTree);
                        rtLastRect = rtTree;
                    }
                    else //aspects for x,y compared -- union not updated yet
                    {
                        Rectangle rtNewTree = rtTree;
                        bool doTall = (((float)rtUnionRect.Height /
                            ((float)this.Height)) < ((float)rtUnionRect.Width /
                            ((float)this.Width)));
                        int newLeft = rtLastRect.Left;
                        int newTop = rtLastRect.Bottom + NodeYBuff;
                        if (!doTall)
                        {
                            newLeft = rtLastRect.Right + SiblingXBuff + StrangerXPenalty;
                            newTop = 0;
                        }
                        rtNewTree.Offset(newLeft, newTop);
                        //Pass in the union rect to see if there is room
                        if (SpaceAvailable(_cm, rtNewTree))
                        {
                            MoveTree(cn, newLeft, newTop);
                            rtUnionRect = Rectangle.Union(rtUnionRect, rtNewTree);
                            rtLastRect = rtNewTree;
                        }
                        else
                        {
                            MoveTree(cn, rtUnionRect.Right + SiblingXBuff + StrangerXPenalty, 0);
                            rtTree.Offset(rtUnionRect.Right + SiblingXBuff + StrangerXPenalty, 0);
                            rtUnionRect = Rectangle.Union(rtUnionRect, rtTree);
                            rtLastRect = rtTree;
                        }
                    }
                    iTreeCnt++;
                }
            // A map with a single concept has it centred horizontally on this control.
            if (_cm.Nodes.Count == 1)
            {
                ConceptNode cn = _cm.Nodes[0];
                int oldMid = cn.Left + cn.Width / 2;
                int newMid = this.Left + this.Width / 2;
                int move = newMid - oldMid; // ~ newMid - oldMid
                cn.Move(move, 0);
            }
        }

        private bool SpaceAvailable(ConceptMap cm, Rectangle trialRect)
        {

            foreach (ConceptNode cn in cm.Nodes)
                if (cn.HasPosition)
                {
                    Rectangle nRect = cn.Bounds;
                    if (nRect.IntersectsWith(trialRect))
                        return false;
                }
            return true;
        }

        /// <summary>
        /// Records the tallest node at each depth, following only tree links, so ArrangeNodes can
        /// give every depth one row.
        /// </summary>
        private void GetRowHeightsForTree(ConceptNode treeTop, ref List<int> rowHeights,
            int nodeDepth)
        {
            int newHeight = treeTop.Height;
            if (rowHeights.Count <= nodeDepth)
                rowHeights.Add(newHeight);
            else
            {
                if (rowHeights[nodeDepth] < newHeight)
                    rowHeights[nodeDepth] = newHeight;
            }
            foreach (ConceptLink cl in treeTop.Children)
            {
                if (cl.IsTreeLink)
                {
                    ConceptNode child = cl.ConnectedConceptNode;
                    GetRowHeightsForTree(child, ref rowHeights, nodeDepth + 1);
                }
            }
        }
        /// <summary>
        /// Lays out a tree bottom-up. rightEdgeArr holds the first free x at each depth. Children
        /// are placed first; the parent is then centred between its first tree child's left and the
        /// rightmost child's right, and pushed right together with its subtree if it would overlap
        /// nodes already at its depth.
        /// </summary>
        private void ArrangeTree(ConceptNode treeTop, int nodeDepth, ref List<int> rightEdgeArr,
            List<int> rowTops)
        {
            int treeLeft = -1;
            int childRightEdge = -1;
            if (rightEdgeArr.Count <= nodeDepth)
                rightEdgeArr.Add(0);
            //Arrange the children -- assume heights of rows have been set in rowTops
            foreach (ConceptLink cl in treeTop.Children)
            {
                if (cl.IsTreeLink)
                {
                    ConceptNode child = cl.ConnectedConceptNode;
                    ArrangeTree(child, nodeDepth + 1, ref rightEdgeArr, rowTops);
                    if (treeLeft < 0)
                        treeLeft = child.Left;
                    if (child.Right > childRightEdge)
                        childRightEdge = child.Right;
                }
            }
            treeTop.Top = rowTops[nodeDepth];
            int siblingLeft = rightEdgeArr[nodeDepth];
            if (siblingLeft != 0 && treeTop.SiblingOrder() == 0)
                siblingLeft += SiblingXBuff;//slight penalty for ROW starters
            int leftEdge = siblingLeft;
            // Example: children spanning 15 to 380 centre a 180-wide parent at Left 107; if this
            // depth is already used up to 120, the parent and its subtree move 13 to the right.
            if (treeLeft >= 0)
            {
                int treeMid = (childRightEdge + treeLeft) / 2;
                leftEdge = treeMid - treeTop.Width / 2;
            }
            if (leftEdge < siblingLeft)
            {
                ShiftSubTree(treeTop, nodeDepth, ref rightEdgeArr, siblingLeft - leftEdge);
                leftEdge = siblingLeft;
            }
            treeTop.Left = leftEdge;
            // The depth's free edge moves to this node's right plus SiblingXBuff, and never moves
            // backwards.
            childRightEdge = treeTop.Left + treeTop.Width + SiblingXBuff;
            if (rightEdgeArr[nodeDepth] < childRightEdge)
                rightEdgeArr[nodeDepth] = childRightEdge;
            treeTop.HasPosition = true;
        }

        /// <summary>
        /// Moves every tree descendant by xOff and raises each depth's free edge to the right side
        /// of the moved child.
        /// </summary>
        private void ShiftSubTree(ConceptNode treeTop, int nodeDepth, ref List<int> rightEdgeArr,
            int xOff)
        {
            nodeDepth++;
            foreach (ConceptLink cl in treeTop.Children)
            {
                if (cl.IsTreeLink)
                {
                    ConceptNode child = cl.ConnectedConceptNode;
                    child.Move(xOff, 0);
                    if (child.Right > rightEdgeArr[nodeDepth])
                        rightEdgeArr[nodeDepth] = child.Right;
                    ShiftSubTree(child, nodeDepth, ref rightEdgeArr, xOff);
                }
            }
        }

        /// <summary>
        /// Moves the root, then each node that CMTreeEnumerator yields from it.
        /// </summary>
        private void MoveTree(ConceptNode treeTop, int xOffset, int yOffset)
        {
            treeTop.Move(xOffset, yOffset);
            CMTreeEnumerator iterator = new CMTreeEnumerator(treeTop);
            while (iterator.MoveNext())
            {
                iterator.Current.Move(xOffset, yOffset);
            }
        }

        private Rectangle GetTreeRectangle(ConceptNode treeTop)
        {

            //You must call this function when all contained children have positions
            Rectangle newLimits = treeTop.Bounds;

            CMTreeEnumerator itr = new CMTreeEnumerator(treeTop);
            while (itr.MoveNext())
            {
                ConceptNode cn = itr.Current;
                newLimits = Rectangle.Union(newLimits, cn.Bounds);
            }
            return newLimits;
        }

        /// <summary>
        /// Linear lookup; returns null when the concept has no control.
        /// </summary>
        private dgmNode GetDgmNodeForConcept(ConceptNode cn)
        {
            foreach (dgmNode dn in dgmNodeList)
                if (dn.Node == cn)
                    return dn;
            return null;
        }

        /// <summary>
        /// Pushes an undo point before the colour is stored in the map, so a colour change can be
        /// undone; the conceptMap setter pops the points this causes while loading.
        /// </summary>
        protected override void OnBackColorChanged(EventArgs e)
        {
            SetUndoPoint();
            base.OnBackColorChanged(e);
            _cm.BackColorInt = BackColor.ToArgb(); //had a problem when BackColor was -1
        }

        /// <summary>
        /// Plain arrow keys that reach dialog-key processing move the crosshair and are reported as
        /// handled, so the base class does not move focus between child controls.
        /// </summary>
        protected override bool ProcessDialogKey(Keys keyData)
        {

            switch (keyData)
            {
                case Keys.Left:
                case Keys.Right:
                case Keys.Up:
                case Keys.Down:
                    MoveNewNodePoint(keyData);
                    return true;
                default:
                    return base.ProcessDialogKey(keyData);
            }
        }
        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            // The same handler also serves keys that children forward through DiagramChildAction.
            HandleKeyDown(e);
        }
        /// <summary>
        /// Every Control combination is marked handled and suppressed, including ones the switch
        /// ignores.
        /// </summary>
        private void HandleKeyDown(KeyEventArgs e)
        {
            if ((e.Modifiers & Keys.Control) == Keys.Control)
            {
                e.Handled = true;
                e.SuppressKeyPress = true;

                switch (e.KeyCode)
                {
                    case Keys.C:
                    case Keys.X:
                    case Keys.V:
                        // Clipboard commands need the host's shared cache; without a
                        // CMCacheRequest handler they do nothing.
                        ConceptMap cm = null;
                        if (CMCacheRequest == null)
                            return;
                        CMCacheRequest(out cm);
                        if (e.KeyCode == Keys.V)
                        {
                            this.Paste(ref cm);
                        }
                        else if (e.KeyCode == Keys.C)
                        {
                            this.Copy(ref cm);
                        }
                        else
                        {
                            this.Cut(ref cm);
                        }
                        break;
                    case Keys.Z:
                        this.Undo();
                        break;
                    case Keys.OemMinus:
                        if (ExternalRequest != null)
                            ExternalRequest(dgmExtActRequest.ZoomOut);
                        break;
                    case Keys.Oemplus:
                        if (ExternalRequest != null)
                            ExternalRequest(dgmExtActRequest.ZoomIn);
                        break;
                    case Keys.W:
                        if (ExternalRequest != null)
                            ExternalRequest(dgmExtActRequest.FitToWindow);
                        break;
                    case Keys.OemPeriod:
                        if ((e.Modifiers & Keys.Shift) == Keys.Shift)
                        {
                            if (ExternalRequest != null)
                                ExternalRequest(dgmExtActRequest.FontSizeIncrease);
                        }
                        break;
                    case Keys.Oemcomma:
                        if ((e.Modifiers & Keys.Shift) == Keys.Shift)
                        {
                            if (ExternalRequest != null)
                                ExternalRequest(dgmExtActRequest.FontSizeDecrease);
                        }
                        break;
                    case Keys.H:
                        if (this.SelectionCount() == 1)
                            this.GetFirstSelectedNode().HideOrShowSubtree();
                        break;
                    case Keys.B: this.ToggleBold(); break;
                    case Keys.I: this.ToggleItalic(); break;
                    case Keys.U: this.ToggleUnderline(); break;
                    case Keys.T:
                        if ((e.Modifiers & Keys.Shift) == Keys.Shift)
                        {
                            if (ExternalRequest != null)
                                ExternalRequest(dgmExtActRequest.SwitchView);
                        }
                        else
                            this.OpenOrCloseNote();
                        break;

                    // Ctrl+8 applies the defaults to the selection; Ctrl+Shift+8 takes the
                    // defaults from the single selected node.
                    case Keys.D8:
                    case Keys.NumPad8:
                        if ((e.Modifiers & Keys.Shift) != Keys.Shift)
                            this.ApplyAllDefaults();
                        else
                            this.SetAllDefaults();
                        break;
                    case Keys.Q:
                        if ((e.Modifiers & Keys.Shift) == Keys.Shift)
                            if (this.SelectionCount() == 1)
                                this.RapidFire = !this.RapidFire;
                        break;
                    // Ctrl with the pipe key toggles link mode, allowed only with one selected
                    // node and at least one other node to link to.
                    case Keys.OemPipe:
                        if (dgmNodeList.Count > 1 && this.SelectionCount() == 1)
                            LinkState = !LinkState;
                        break;
                    // Ctrl+1 to Ctrl+4 reshape the selection or, when nothing is selected, create
                    // a node of that shape.
                    case Keys.D1: case Keys.NumPad1: ChangeOrCreate(NodeShape.RoundedRectangle); break;
                    case Keys.D2: case Keys.NumPad2: ChangeOrCreate(NodeShape.Rectangle); break;
                    case Keys.D3: case Keys.NumPad3: ChangeOrCreate(NodeShape.Oval); break;
                    case Keys.D4: case Keys.NumPad4: ChangeOrCreate(NodeShape.Diamond); break;
                    case Keys.D7: case Keys.NumPad7: this.Arrange(); break;
                    // Ctrl+arrow grows a linked neighbour in that direction; with Shift added it
                    // only moves the crosshair.
                    case Keys.Up: case Keys.Right:
                    case Keys.Down: case Keys.Left:
                        if ((e.Modifiers & Keys.Shift) == Keys.Shift)
                            this.MoveNewNodePoint(e.KeyCode);
                        else
                            this.MakeNearbyNode(e.KeyCode);
                        break;
                    case Keys.Home:
                        AutoScrollPosition = new Point(0, 0);
                        break;
                    // The AutoScrollPosition setter takes positive values, so this scrolls towards
                    // the far corner of the content.
                    case Keys.End:
                        AutoScrollPosition = new Point(DgmBounds.Width, DgmBounds.Height);
                        break;
                    // Ctrl+PageDown and Ctrl+PageUp scroll sideways by one control width. The
                    // getter returns negative offsets, so negating gives the positive form the
                    // setter expects: scrolled 300 right with width 500, the getter gives -300 and
                    // the new position is 800.
                    case Keys.Next:
                        Point p1 = new Point(this.AutoScrollPosition.X,
                            this.AutoScrollPosition.Y);
                        p1.X = -p1.X + this.Width;
                        this.AutoScrollPosition = p1;
                        EnsureVisibleFocus();
                        break;
                    case Keys.Prior:
                        Point p2 = new Point(this.AutoScrollPosition.X, this.AutoScrollPosition.Y);
                        p2.X = -p2.X - this.Width;
                        this.AutoScrollPosition = p2;
                        EnsureVisibleFocus();
                        break;
                    // Ctrl+9 scrolls the first selected node into view, or the active control when
                    // nothing is selected.
                    case Keys.D9:
                    case Keys.NumPad9:
                        dgmNode first = this.GetFirstSelectedNode();
                        if (first == null)
                        {
                            if (this.ActiveControl != null)
                                this.ScrollControlIntoView(this.ActiveControl);
                        }
                        else
                            this.ScrollControlIntoView(first);
                        break;
                    case Keys.A:
                        SelectLevelOrAll((e.Modifiers & Keys.Shift) == 0);
                        break;

                    default:
                        break;
                }
            }
            else
                switch (e.KeyCode)
                {
                    case Keys.Left:
                    case Keys.Right:
                    case Keys.Up:
                    case Keys.Down:
                        // Plain arrows: Shift moves the selection to a neighbouring node, link
                        // mode moves the crosshair, Alt resizes, and otherwise the selection
                        // nudges by one pixel.
                        if ((e.Modifiers & Keys.Shift) == Keys.Shift)
                            this.SelectNodeByArrow(e.KeyCode);
                        else if (this.LinkState)
                            this.MoveNewNodePoint(e.KeyCode);
                        else if ((e.Modifiers & Keys.Alt) == Keys.Alt)
                            this.ResizeSelection(e.KeyCode);
                        else
                            this.NudgeSelection(e.KeyCode);
                        e.Handled = true;
                        e.SuppressKeyPress = true;
                        break;
                    // Delete removes selected nodes only; a selected link is removed through
                    // DeleteSelection.
                    case Keys.Delete:
                        e.Handled = true;
                        e.SuppressKeyPress = true;
                        this.DeleteSelectedNodes();
                        break;
                    case Keys.Next:
                        Point p1 = new Point(this.AutoScrollPosition.X,
                            this.AutoScrollPosition.Y);
                        p1.Y = -p1.Y + this.Height; //pagedn down is neg, so negation works
                        this.AutoScrollPosition = p1;
                        EnsureVisibleFocus();
                        e.Handled = true;
                        break;
                    case Keys.Prior:
                        Point p2 = new Point(this.AutoScrollPosition.X, this.AutoScrollPosition.Y);
                        //pagedn down is neg, so negation works
                        p2.Y = -p2.Y - this.Height;
                        this.AutoScrollPosition = p2;
                        EnsureVisibleFocus();
                        e.Handled = true;
                        break;
                    case Keys.Home:
                        // Home selects the first node in list order that has no parent links.
                        DeselectAll();
                        foreach (dgmNode dn in dgmNodeList)
                            if (dn.Parents.Count == 0)
                            {
                                dn.Selected = true;
                                break;
                            }
                        e.Handled = true;
                        break;
                    default:
                        break;
                }
        }

        /// <summary>
        /// Picks the node whose top-left is nearest in the arrow direction, breaking ties by the
        /// smaller sideways distance; nodes sharing the current top-left are skipped, and nodes
        /// level with or behind it never win. Example from (100, 100) pressing Right: (250, 400)
        /// beats (300, 90) because its forward distance of 150 is smaller, and between (300, 90)
        /// and (300, 200) the first wins on a sideways distance of 10.
        /// </summary>
        private void SelectNodeByArrow(Keys arrowKey)
        {
            Rectangle currPos;
            int currXMid;
            GetCurrentPosition(out currPos, out currXMid);
            dgmNode dgmPreferred = null;
            int iBestMainAxis = Int32.MaxValue;
            int iBestCrossAxis = Int32.MaxValue;
            foreach (dgmNode dn in dgmNodeList)
            {
                if (dn.Left != currPos.Left ||
                    dn.Top != currPos.Top)
                {
                    int iH = dn.Left - currPos.Left;
                    int iV = dn.Top - currPos.Top;
                    int iMainAxis;
                    int iCrossAxis;
                    if (arrowKey == Keys.Left)
                    {
                        iMainAxis = -iH;
                        iCrossAxis = Math.Abs(iV);
                    }
                    else if (arrowKey == Keys.Right)
                    {
                        iMainAxis = iH;
                        iCrossAxis = Math.Abs(iV);
                    }
                    else if (arrowKey == Keys.Up)
                    {
                        iMainAxis = -iV;
                        iCrossAxis = Math.Abs(iH);
                    }
                    else
                    {
                        iMainAxis = iV;
                        iCrossAxis = Math.Abs(iH);
                    }
                    if (iMainAxis > 0)
                        if ((iMainAxis < iBestMainAxis) ||
                            ((iMainAxis == iBestMainAxis) &&
                            (iCrossAxis < iBestCrossAxis)))
                        {
                            iBestMainAxis = iMainAxis;
                            iBestCrossAxis = iCrossAxis;
                            dgmPreferred = dn;
                        }
                }
            }
            // On success the crosshair is removed and the chosen node becomes the only selection.
            if (dgmPreferred != null)
            {
                DeselectAll();
                dgmPreferred.Selected = true;
                InvalidateNewNodePoint();
                NewNodePoint.X = -1;
                ScrollControlIntoView(dgmPreferred);
            }
        }

        /// <summary>
        /// Follows the first tree-link parent upward: a root is 0, its tree child 1 and a
        /// grandchild 2. Non-tree parents are ignored.
        /// </summary>
        private int NodeDepth(dgmNode dn)
        {
            foreach (dgmLink dl in dn.Parents)
                if (dl.TreeLink)
                    return (1 + NodeDepth(dl.ParentNode));
            return (0);
        }

        /// <summary>
        /// Alt+arrow: Right and Down grow the node by one pixel, Left and Up shrink it by one but
        /// not below the node's minimum; one undo point covers the whole step.
        /// </summary>
        private void ResizeSelection(Keys arrow)
        {
            bool bDidUndo = false;
            foreach (dgmNode dn in dgmNodeList)
            {
                if (dn.Selected)
                {
                    if (!bDidUndo)
                    {
                        bDidUndo = true;
                        SetUndoPoint();
                    }
                    Rectangle rt = dn.Bounds;
                    if (arrow == Keys.Left)
                    {
                        if (rt.Width > dn.MinimumWidth)
                            rt.Width--;
                    }
                    else if (arrow == Keys.Right)
                        rt.Width++;
                    else if (arrow == Keys.Up)
                    {
                        if (rt.Height > dn.MinimumHeight)
                            rt.Height--;
                    }
                    else
                        rt.Height++;
                    dn.Bounds = rt;
                }
            }
        }

        /// <summary>
        /// Moves each selected node one pixel; with no selection the arrow moves the crosshair
        /// instead.
        /// </summary>
        private void NudgeSelection(Keys arrow)
        {
            bool bDidUndo = false;
            if (this.SelectionCount() == 0)
            {
                this.MoveNewNodePoint(arrow);
                return;
            }
            foreach (dgmNode dn in dgmNodeList)
            {
                if (dn.Selected)
                {
                    if (!bDidUndo)
                    {
                        bDidUndo = true;
                        SetUndoPoint();
                    }
                    Rectangle rt = dn.Bounds;
                    if (arrow == Keys.Left)
                        rt.X--;
                    else if (arrow == Keys.Right)
                        rt.X++;
                    else if (arrow == Keys.Up)
                        rt.Y--;
                    else
                        rt.Y++;
                    dn.Bounds = rt;

                }
            }
        }

        private RichTextBox GetRTBFromChild(Control child)
        {
            if (child is dgmNode)
                return ((dgmNode)child).RTB;
            if (child is dgmNote)
                return ((dgmNote)child).RTB;
            return null;
        }

        private void MakeNearbyNode(Keys arrow)
        {
            //This function makes a new node near the point in the diagram of the current node
            if (this.SelectionCount() != 1)
                return;

            dgmNode dn = GetFirstSelectedNode();
            ConceptNode cn = CreateDefaultConceptNode();
            // Starts at the selected node's spot and steps one node size plus a gap: Right from
            // Left 100 with width 180 gives 285. The map shifts afterwards if Left or Up went
            // negative.
            cn.Left = dn.Left;
            cn.Top = dn.Top;
            cn.HasPosition = true;
            if (arrow == Keys.Left)
                cn.Left -= cn.Width + SiblingXBuff;
            else if (arrow == Keys.Right)
                cn.Left += cn.Width + SiblingXBuff;
            else if (arrow == Keys.Up)
                cn.Top -= cn.Height + NodeYBuff;
            else //assume Keys.down
                cn.Top += cn.Height + NodeYBuff;
            AddConcept(cn);
            dgmNode dgmN = GetDgmNodeForConcept(cn);
            // AddConcept already pushed the undo point, so the link belongs to the same step.
            AddOrDeleteLink(dn, dgmN);

            //Deselect previous node, select new child.
            dn.Selected = false;
            dgmN.Selected = true;
            FixNegativeBounds();
            ScrollControlIntoView(dgmN); //ensure node is visible
        }

        /// <summary>
        /// Moves the crosshair one grid step beyond the current position's edge in the arrow
        /// direction; Right from a node spanning 100 to 280 lands at 304 at 96 DPI. If a node or
        /// note lies near the new point, that is selected instead, or in link mode focused with the
        /// pointer over it. Otherwise the point is clamped, the view scrolls if the point is within
        /// 33 pixels of an edge, and the crosshair is stored in scroll-independent coordinates.
        /// </summary>
        private void MoveNewNodePoint(Keys arrow)
        {
            int iH = 0, iV = 0;
            Point ptTempNode = new Point();

            Rectangle rtNow = DgmBounds; //current diagram area

            // obtain horzontal and vertical gridline increments
            if (arrow == Keys.Left)
                iH = -GridXDim;
            else if (arrow == Keys.Right)
                iH = GridXDim;
            else if (arrow == Keys.Up)
                iV = -GridYDim;
            else //assume Keys.Down
                iV = GridYDim;

            // find extreme coordinates of current selection if any
            Rectangle currPos;
            int iXMid;
            GetCurrentPosition(out currPos, out iXMid);

            // On the axis the arrow does not move, the point keeps the middle of the current
            // position.
            if (iH == 0)
                ptTempNode.X = iXMid;
            else if (iH < 0)
                ptTempNode.X = currPos.Left;
            else
                ptTempNode.X = currPos.Right;

            if (iV == 0)
                ptTempNode.Y = currPos.Top + currPos.Height / 2;
            else if (iV < 0)
                ptTempNode.Y = currPos.Top;
            else
                ptTempNode.Y = currPos.Bottom;

            ptTempNode.X += iH;
            ptTempNode.Y += iV;

            // clamp to reasonable limits, ensure that new node 
            //center remains visible on screen
            int iRight = rtNow.Right + AutoScrollPosition.X;
            // The limits keep the point 16 pixels inside the larger of the diagram content and the
            // visible area, in client coordinates.
            if (iRight < Bounds.Right)
                iRight = Bounds.Right;
            int iRightLimit = iRight - 16;
            int iLeft = 0 + AutoScrollPosition.X;
            if (iLeft > 0)
                iLeft = 0;
            int iLeftLimit = iLeft + 16;
            if (ptTempNode.X < iLeftLimit)
                ptTempNode.X = iLeftLimit;
            else if (ptTempNode.X > iRightLimit)
                ptTempNode.X = iRightLimit;
            int iBottom = rtNow.Bottom + AutoScrollPosition.Y;
            if (iBottom < Bounds.Bottom)
                iBottom = Bounds.Bottom;
            int iBottomLimit = iBottom - 16;
            int iTop = 0 + AutoScrollPosition.Y;
            if (iTop > 0)
                iTop = 0;
            int iTopLimit = iTop + 16;
            if (ptTempNode.Y < iTopLimit)
                ptTempNode.Y = iTopLimit;
            else if (ptTempNode.Y > iBottomLimit)
                ptTempNode.Y = iBottomLimit;

            //Node Proximity Test

            int iXMargin = GridXDim / 4 - 1;
            // The proximity margin is a quarter step minus one on each side; at 96 DPI it is 5,
            // giving a 10 by 10 box around the point.
            int iYMargin = GridYDim / 4 - 1;
            Rectangle rtNodeRndGrd;
            rtNodeRndGrd = new Rectangle(ptTempNode.X - iXMargin,
                ptTempNode.Y - iYMargin,
                iXMargin * 2, iYMargin * 2);
            bool bChangeFocus = false;
            foreach (Control c in Controls)
            {
                if (c is dgmNode)
                {
                    dgmNode dn = (dgmNode)c;
                    if (rtNodeRndGrd.IntersectsWith(dn.ImageBounds))
                    {
                        if (!LinkState) //select the dgmNode
                        {
                            if (!dn.Selected)
                            {
                                DeselectAll();
                                dn.Selected = true;
                                ScrollControlIntoView(dn);
                                bChangeFocus = true;
                                break;
                            }
                        }
                        else //position mouse pointer on the dgmNode
                        {
                            if (dn != ActiveControl)
                            {
                                ActiveControl = dn;
                                dn.Select();
                                dn.Focus();
                                ScrollControlIntoView(dn);
                                Cursor.Position = PointToScreen(new Point(dn.OpticalXMid,
                                    dn.Top + dn.Height / 2));
                                bChangeFocus = true;
                                break;
                            }
                        }
                    }
                }
                else if (c is dgmNote)
                {
                    dgmNote dgmN = (dgmNote)c;

                    if (!LinkState)
                        if (dgmN != ActiveControl)
                            if (rtNodeRndGrd.IntersectsWith(dgmN.Bounds))
                            {
                                DeselectAll();
                                ActiveControl = dgmN;
                                bChangeFocus = true;
                                break;
                            }
                }
            }

            // The old crosshair area is repainted before anything changes, and landing on a node
            // or note removes the crosshair.
            InvalidateNewNodePoint();
            if (bChangeFocus)
            {
                NewNodePoint.X = -1;
                return;
            }
            // Outside link mode, a free crosshair clears the selection.
            if(!LinkState)
                DeselectAll();
            //Diagram Limit Test
            int xOffset = 0, yOffset = 0;

            // The offsets move the view just enough to bring the point NewNodePointDim inside the
            // nearest control edge.
            if (ptTempNode.X < NewNodePointDim)
                xOffset = NewNodePointDim - ptTempNode.X;
            else if (ptTempNode.X > this.Width - NewNodePointDim)
                xOffset = (this.Width - NewNodePointDim) - ptTempNode.X;

            if (ptTempNode.Y < NewNodePointDim)
                yOffset = NewNodePointDim - ptTempNode.Y;
            else if (ptTempNode.Y > this.Height - NewNodePointDim)
                yOffset = (this.Height - NewNodePointDim) - ptTempNode.Y;

            // Converts from client to scroll-independent coordinates by subtracting the
            // AutoScrollPosition, which is zero or negative.
            ptTempNode.X = ptTempNode.X - AutoScrollPosition.X;
            ptTempNode.Y = ptTempNode.Y - AutoScrollPosition.Y;

            // The new scroll position is clamped to 0 or less in the getter's negative form, then
            // negated because the setter takes positive offsets.
            if (xOffset != 0 || yOffset != 0)
            {
                Point pScroll =
                    new Point(AutoScrollPosition.X, AutoScrollPosition.Y);
                pScroll.X += xOffset;
                if (pScroll.X > 0)
                    pScroll.X = 0;
                pScroll.Y += yOffset;
                if (pScroll.Y > 0)
                    pScroll.Y = 0;
                pScroll.X = -pScroll.X;
                pScroll.Y = -pScroll.Y;
                AutoScrollPosition = pScroll;
            }

            NewNodePoint = ptTempNode;
            InvalidateNewNodePoint();
            // In link mode the mouse pointer is moved onto the new crosshair.
            if (LinkState)
                Cursor.Position =
                    PointToScreen(new Point(ptTempNode.X + AutoScrollPosition.X,
                        ptTempNode.Y + AutoScrollPosition.Y));
        }

        /// <summary>
        /// Chooses the reference for keyboard moves in this order: the single selected node outside
        /// link mode, the crosshair, the active node, the active note, and last a 1 by 1 box at the
        /// centre of the diagram bounds.
        /// </summary>
        private void GetCurrentPosition(out Rectangle posRect, out int optXMid)
        {
            if (SelectionCount() == 1 && !LinkState)
            {
                dgmNode dgmSelected = GetFirstSelectedNode();
                posRect = dgmSelected.ImageBounds;
                optXMid = dgmSelected.OpticalXMid;
            }
            else if (NewNodePoint.X != -1)
            {
                posRect = new Rectangle(NewNodePoint.X + this.AutoScrollPosition.X,
                    NewNodePoint.Y + this.AutoScrollPosition.Y, 1, 1);
                optXMid = NewNodePoint.X + this.AutoScrollPosition.X;
            }
            else if (this.ActiveControl is dgmNode)
            {
                dgmNode dn = (dgmNode)this.ActiveControl;
                posRect = dn.ImageBounds;
                optXMid = dn.OpticalXMid;
            }
            else if (this.ActiveControl is dgmNote)
            {
                dgmNote dgmN = (dgmNote)this.ActiveControl;
                posRect = dgmN.Bounds;
                optXMid = posRect.Left + posRect.Width / 2;
            }
            else
            {
                Rectangle rt = this.DgmBounds; //anchor on center of everything
                posRect = new Rectangle(rt.Left + rt.Width / 2, rt.Top + rt.Height / 2, 1, 1);
                optXMid = posRect.X;
            }
        }

        private void ChangeOrCreate(NodeShape shape)
        {
            if (this.SelectionCount() != 0)
                this.SetShape(shape);
            else
            {
                ConceptNode cn = this.CreateDefaultConceptNode();
                cn.Shape = shape;
                this.AddConcept(cn);
            }
        }

        /// <summary>
        /// Each selected node flips its own bold state, so a mixed selection stays mixed; one undo
        /// point covers them all.
        /// </summary>
        private void ToggleBold()
        {
            bool bDidUndo = false;
            foreach (dgmNode dn in dgmNodeList)
            {
                if (dn.Selected)
                {
                    if (!bDidUndo)
                    {
                        bDidUndo = true;
                        SetUndoPoint();
                    }
                    Font fnt = dn.TextFont;
                    Font fnt1 = null;
                    if (fnt.Bold)
                        fnt1 = new Font(fnt, fnt.Style & ~FontStyle.Bold);
                    else
                        fnt1 = new Font(fnt, fnt.Style | FontStyle.Bold);
                    dn.TextFont = fnt1;
                }
            }
        }

        /// <summary>
        /// Italic counterpart of ToggleBold: each node flips on its own, and there is one undo
        /// point.
        /// </summary>
        private void ToggleItalic()
        {
            bool bDidUndo = false;
            foreach (dgmNode dn in dgmNodeList)
            {
                if (dn.Selected)
                {
                    if (!bDidUndo)
                    {
                        bDidUndo = true;
                        SetUndoPoint();
                    }
                    Font fnt = dn.TextFont;
                    Font fnt1 = null;
                    if (fnt.Italic)
                        fnt1 = new Font(fnt, fnt.Style & ~FontStyle.Italic);
                    else
                        fnt1 = new Font(fnt, fnt.Style | FontStyle.Italic);
                    dn.TextFont = fnt1;
                }
            }
        }

        /// <summary>
        /// Underline counterpart of ToggleBold: each node flips on its own, and there is one undo
        /// point.
        /// </summary>
        private void ToggleUnderline()
        {
            bool bDidUndo = false;
            foreach (dgmNode dn in dgmNodeList)
            {
                if (dn.Selected)
                {
                    if (!bDidUndo)
                    {
                        bDidUndo = true;
                        SetUndoPoint();
                    }
                    Font fnt = dn.TextFont;
                    Font fnt1 = null;
                    if (fnt.Underline)
                        fnt1 = new Font(fnt, fnt.Style & ~FontStyle.Underline);
                    else
                        fnt1 = new Font(fnt, fnt.Style | FontStyle.Underline);
                    dn.TextFont = fnt1;
                }
            }
        }

        /// <summary>
        /// Clipboard text becomes one new default node, split into caption and note.
        /// </summary>
        private void TryPaste()
        {
            if (Clipboard.ContainsText())
            {
                ConceptNode cn = this.CreateDefaultConceptNode();
                string sNote, sCaption;
                SeparateCaptionAndNote(Clipboard.GetText(), out sCaption,
                    out sNote);

                cn.Caption = sCaption;
                if (sNote.Length > 0)
                {
                    ConceptNote cnote = new ConceptNote();
                    cnote.Text = sNote;
                    cn.Note = cnote;
                }
                AddConcept(cn);
            }
        }

        // This function is coded for RapidFlow support so that
        //     string->note is separated as expected if there exist
        //     a hard carriage return within four words.  This function
        //     is also used on drag/drop.
        private void SeparateCaptionAndNote(string inStr, out string outCap, out string outNote)
        {
            //swallow up leading carriage returns here to lessen need elsewhere
            while (inStr.IndexOf("\r\n") == 0)
                inStr = inStr.Substring(2);
            // A first line of at most four words, as counted by CMUtil.GetWordCount, becomes the
            // caption and the rest the note: "Budget", a line break, then "Cut travel costs" gives
            // caption "Budget" and note "Cut travel costs".
            int iLeadCrLf = inStr.IndexOf("\r\n");
            if (iLeadCrLf > 0)
                if (CMUtil.GetWordCount(inStr.Substring(0, iLeadCrLf), 5) <= 4)
                {
                    outCap = inStr.Substring(0, iLeadCrLf);
                    outNote = inStr.Substring(iLeadCrLf + 2);
                    return;
                }
            // Short text becomes all caption with an empty note.
            if (CMUtil.GetWordCount(inStr, 5) <= 4)
            {
                outCap = inStr;
                outNote = "";
                return;
            }

            // Longer text gets a caption spanning its first four words as CMUtil.GetNextWord finds
            // them, and the note keeps the whole text, caption included.
            int iStart = 0, iEnd = 0, iFirstChar = 0;
            int iNextSearchStart = 0;
            for (int i = 0; i < 4; i++)
            {
                CMUtil.GetNextWord(inStr, iNextSearchStart, out iStart, out iEnd, out
                    iNextSearchStart);
                if (i == 0)
                    iFirstChar = iStart;
            }
            outCap = inStr.Substring(iFirstChar, iEnd - iFirstChar + 1);
            outNote = inStr;
        }

        /// <summary>
        /// Hides the diagram while every node control is resized from its concept's geometry times
        /// the zoom, so nodes are not repainted one by one. Example at zoom 1.5: Left 100 and width
        /// 180 become 150 and 270, with the casts truncating toward zero.
        /// </summary>
        private void zoomValueChanged()
        {
            this.Visible = false;
            foreach (dgmNode dn in dgmNodeList)
            {
                ConceptNode cn = dn.Node;
                dn.Bounds = new Rectangle((int)(cn.Left * _zoom), (int)(cn.Top * _zoom)
                    , (int)(cn.Width * _zoom), (int)(cn.Height * _zoom));
            }
            this.Visible = true;
        }

        //This function is in Diagram only because you need access to the dgmNodeList to add the
        //node.  Very similar function in dgmNode even though we should avoid code repetition
        //because we didn't want to give Node access to the dgmNodeList.
        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            HandleKeyPress(e);
        }
        /// <summary>
        /// A printable character typed without Ctrl starts a new default node whose caption is that
        /// character as RTF, and caption editing begins so further typing continues it. Control
        /// characters below space are left alone.
        /// </summary>
        private void HandleKeyPress(KeyPressEventArgs e)
        {
            if (Control.ModifierKeys != Keys.Control && e.KeyChar >= ' ')
            {
                ConceptNode cn = this.CreateDefaultConceptNode();
                RichTextBox rtb = new RichTextBox();
                rtb.Text = e.KeyChar.ToString();
                
                //If the above RTB is deleted before next line then the
                //outside font is slightly different
                cn.Caption = rtb.Rtf;
                AddConcept(cn);
                GetDgmNodeForConcept(cn).StartEditingCaption();
                e.Handled = true;
            }

        }

        //This should hit after OnMouseUp which does the final selection
        //If this (OnMouseUp) gets called without an "up" give Assert in DLL.
        protected override void OnMouseClick(MouseEventArgs e)
        {
            // Any click ends link and rapid-fire mode. When no rubber band was drawn, the click
            // sets the crosshair in scroll-independent coordinates; Ctrl+click then creates a node
            // there, links it from the single selected node if there is one, and leaves only the
            // new node selected. A plain click clears node and link selection.
            base.OnMouseClick(e);
            bool wasInLinkState = LinkState;
            LinkState = false;
            RapidFire = false;
            InvalidateNewNodePoint();
            if (SelectRect.X == -1) //same test as in OnMouseUp
            {
                NewNodePoint.X = e.X - AutoScrollPosition.X;
                NewNodePoint.Y = e.Y - AutoScrollPosition.Y;
                if ((ModifierKeys & Keys.Control) != 0)//create a new node on mouse click
                {
                    ConceptNode cn = CreateDefaultConceptNode();
                    AddConcept(cn);
                    dgmNode dn = GetDgmNodeForConcept(cn);
                    if(this.SelectionCount() == 1)
                        AddOrDeleteLink(GetFirstSelectedNode(), dn);
                    DeselectAll();
                    dn.Selected = true;
                }
                else
                {
                    InvalidateNewNodePoint();
                    DeselectAll();
                    DeselectLink();
                }
            }
            // A click that ended link mode also runs OnMouseUp, which resets the rubber-band
            // markers.
            if (wasInLinkState)
                OnMouseUp(e);
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            // A press starts a possible rubber band: the crosshair is removed, the press point
            // recorded and any previous rectangle forgotten. A right press also records the point
            // PasteCache uses as a fallback origin.
            InvalidateNewNodePoint();
            NewNodePoint.X = -1;
            base.OnMouseDown(e);
            FirstSelectPoint.X = e.X;
            FirstSelectPoint.Y = e.Y;
            SelectRect.X = -1;
            if (e.Button == MouseButtons.Right)
            {
                RMBPoint.X = e.X;
                RMBPoint.Y = e.Y;
            }
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            //We need logic for mouse works over both nodes and space that comes
            //before coordinate adjustments are done in base function.
            int X = e.X;
            int Y = e.Y;

            base.OnMouseMove(e);

            if (LinkMouseMove(e))
                return; //mouse move was translated and passed along to link

            //draw the rectangle at  the screen level
            if (FirstSelectPoint.X != -1 && FirstSelectPoint.X != X && FirstSelectPoint.Y != Y)
            {
                // Draws straight onto the control: the previous rectangle is erased by drawing it
                // again in the background colour, then the new one is drawn dotted. Normalising
                // keeps the rectangle valid whichever way the mouse moves, and a move level with
                // the press point in X or Y draws nothing.
                Graphics g = CreateGraphics();
                Rectangle rt;
                rt = new Rectangle();
                if (FirstSelectPoint.X < X)
                {
                    rt.X = FirstSelectPoint.X;
                    rt.Width = X - FirstSelectPoint.X;
                }
                else
                {
                    rt.X = X;
                    rt.Width = FirstSelectPoint.X - X;
                }
                if (FirstSelectPoint.Y < Y)
                {
                    rt.Y = FirstSelectPoint.Y;
                    rt.Height = Y - FirstSelectPoint.Y;
                }
                else
                {
                    rt.Y = Y;
                    rt.Height = FirstSelectPoint.Y - Y;
                }
                Pen p1 = new Pen(this.BackColor);
                g.DrawRectangle(p1, SelectRect);
                Pen p2 = new Pen(Color.Black);
                p2.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot;
                g.DrawRectangle(p2, rt);
                SelectRect = rt;
                g.Dispose();
            }

            // While linking, the prototype link tracks the mouse.
            if (dgmPTest != null)
                dgmPTest.HandleProtoMouseMove(e);
        }

        /// <summary>
        /// Offers the move to the selected link in the link's own coordinates; true means the link
        /// took it, and then no rubber band is drawn.
        /// </summary>
        private bool LinkMouseMove(MouseEventArgs e)
        {
            if (_SelectedLink != null)
            {
                MouseEventArgs mae = new MouseEventArgs(e.Button, e.Clicks,
                    e.X - _SelectedLink.Left, e.Y - _SelectedLink.Top, e.Delta);
                if(_SelectedLink.WantMouseMove(mae))
                {
                    _SelectedLink.HandleMouseMove(mae);
                    return true;
                }
            }
            return false;
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);

            //the second test is critical to solve selrect persisting bug
            if (FirstSelectPoint.X != -1 && SelectRect.X != -1) //mouse moved after down 
            {
                // Nodes are selected before the rectangle is erased, and both markers are reset so
                // the next move does not draw from a stale start.
                SelectNodesInRect(SelectRect);
                Graphics g = CreateGraphics();
                Pen p = new Pen(this.BackColor);
                g.DrawRectangle(p, SelectRect);
                g.Dispose();
                SelectRect.X = -1;
                FirstSelectPoint.X = -1;
            }
            FirstSelectPoint.X = -1;
        }

        /// <summary>
        /// Replaces the selection with the visible nodes whose image lies wholly inside the
        /// rectangle grown by 5 pixels on each side, so a band drawn tight around a node still
        /// catches it.
        /// </summary>
        private void SelectNodesInRect(Rectangle r)
        {
            DeselectAll();
            r.Inflate(SiblingXBuff, SiblingXBuff);

            foreach (dgmNode dn in dgmNodeList)
                if (r.Contains(dn.ImageBounds))
                    if (dn.Visible)
                        dn.Selected = true;
        }

        private void InvalidateNewNodePoint()
        {
            InvalidateNewNodePoint(0);
        }

        /// <summary>
        /// Repaints the 33 by 33 square around the crosshair, grown by inFlate on every side;
        /// without a crosshair nothing is repainted.
        /// </summary>
        private void InvalidateNewNodePoint(int inFlate)
        {
            if (NewNodePoint.X >= 0)
            {
                Rectangle rt; rt = new Rectangle();
                rt.X = NewNodePoint.X - NewNodePointDim / 2;
                rt.Y = NewNodePoint.Y - NewNodePointDim / 2;
                rt.Height = NewNodePointDim;
                rt.Width = NewNodePointDim;
                rt.Inflate(inFlate, inFlate);

                //Membership test of the NewNodePoint must be performed at absolute
                //scroll positions. At this point rt is in Diagram coordinates (rtMembership).
                //We must move it to AutoScroll coordinates so Invalidate call will have
                //effect on the right place.

                rt.Offset(this.AutoScrollPosition.X, this.AutoScrollPosition.Y);
                Invalidate(rt);
            }
        }

        /// <summary>
        /// Grid steps are fixed from the DPI on the first paint. The crosshair is drawn in
        /// ButtonShadow, converted to client coordinates, only outside link mode and before base
        /// painting.
        /// </summary>
        protected override void OnPaint(PaintEventArgs e)
        {
            if (GridXDim == -1)
            {
                GridXDim = (short)(e.Graphics.DpiX / CrossHairToGridRatio);
                GridYDim = (short)(e.Graphics.DpiY / CrossHairToGridRatio);
            }
            if (NewNodePoint.X >= 0 && !LinkState)
            {
                Pen p = new Pen(SystemColors.ButtonShadow);
                int iHalfLength = CrosshairRadius;
                int iDiagramX = NewNodePoint.X + AutoScrollPosition.X;
                int iDiagramY = NewNodePoint.Y + AutoScrollPosition.Y;
                e.Graphics.DrawLine(p, iDiagramX, iDiagramY - iHalfLength, //vert lin drawn
                    iDiagramX, iDiagramY + iHalfLength);                    //on pnewNode
                e.Graphics.DrawLine(p, iDiagramX - iHalfLength, iDiagramY,
                    iDiagramX + iHalfLength, iDiagramY);
            }
            base.OnPaint(e);
        }

        private void Diagram_Scroll(object sender, System.Windows.Forms.ScrollEventArgs e)
        {
            // Grows the crosshair repaint area by the distance scrolled, then keeps focus on a
            // node that is still on screen.
            InvalidateNewNodePoint(Math.Abs(e.NewValue - e.OldValue));
            //inflate not quite as expected because appVal is in diagram coords
            //      #need inflateY without InflateX (and vice versa for HorizScrollBars)

            EnsureVisibleFocus();
        }

        private void Diagram_DragEnter(object sender, DragEventArgs e)
        {
            // Only text drops are accepted, as copies; other data is given no effect here.
            if (e.Data.GetDataPresent(DataFormats.Text))
                e.Effect = DragDropEffects.Copy;
        }

        /// <summary>
        /// Dropped text is split into caption and note like pasted text and added as one default
        /// node, placed at a set crosshair or by automatic placement.
        /// </summary>
        private void Diagram_DragDrop(object sender, DragEventArgs e)
        {
            string sNote, sCaption;
            string text = e.Data.GetData(DataFormats.Text).ToString();
            ConceptNode cn = this.CreateDefaultConceptNode();
            SeparateCaptionAndNote(text, out sCaption, out sNote);
            cn.Caption = sCaption;
            if (sNote.Length > 0)
            {
                ConceptNote cnote = new ConceptNote();
                cnote.Text = sNote;
                cn.Note = cnote;
            }
            AddConcept(cn);
        }

        /// <summary>
        /// When the focused node's caption is off screen, focus moves to the first node in list
        /// order whose caption is fully on screen.
        /// </summary>
        private void EnsureVisibleFocus()
        {
            if (ActiveControl != null && ActiveControl is dgmNode
                && NodeOffScreen((dgmNode)ActiveControl))
                foreach (dgmNode dn in dgmNodeList)
                    if (!NodeOffScreen(dn))
                    {
                        ActiveControl = dn;
                        return;
                    }
            //didn't find a one on screen, so leave ActiveControl alone.
        }

        /// <summary>
        /// CaptionBounds is relative to the node, so it is offset by the node's position and
        /// compared with the client area from (0, 0) to Width by Height.
        /// </summary>
        private bool NodeOffScreen(dgmNode dn)
        {
            //This function determines if a node is off screen.  We test the caption bounds
            //instead of the node bounds because it doesn't look bad if the caption laps off 
            //the screen if the node is large.
            Rectangle rtCaption = dn.CaptionBounds;
            rtCaption.Offset(dn.Left, dn.Top);
            if (rtCaption.Top < 0 || rtCaption.Left < 0)
                return true;
            if (rtCaption.Bottom > this.Height || rtCaption.Right > this.Width)
                return true;
            return false;
        }

        /// <summary>
        /// Leaving the diagram in link mode clears every node's candidate border.
        /// </summary>
        private void Diagram_MouseLeave(object sender, EventArgs e)
        {
            if (this.LinkState)
                foreach (dgmNode dn in dgmNodeList)
                    dn.DrawBorder = false;
            //node is animated as if mouse entered so this fixes it
        }
    }
}
