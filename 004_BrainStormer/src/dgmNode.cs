using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace BrainStormer
{
    public partial class dgmNode : UserControl
    {
        // For manual painting of the background
        // http://www.codeproject.com/KB/cs/TransparentControls_CS.aspx
        public struct POINT
        {
            /// <summary>
            /// Two sequential ints, matching the layout of the Win32 POINT structure that
            /// MapWindowPoints reads and writes by reference.
            /// </summary>
            public int X;
            public int Y;

            public POINT(int x, int y)
            {
                this.X = x;
                this.Y = y;
            }

            public static implicit operator Point(POINT p)
            {
                return new Point(p.X, p.Y);
            }

            public static implicit operator POINT(Point p)
            {
                return new POINT(p.X, p.Y);
            }
        }

        [DllImport("user32.dll", EntryPoint = "MapWindowPoints", SetLastError = true)]
        public static extern int MapWindowPoints(
            IntPtr hwndFrom,  // handle to source window
            IntPtr hwndTo,    // handle to destination window
            ref POINT lpPoints, // points
            [MarshalAs(UnmanagedType.U4)] int cPoints       // number of points in array
        );

        List<dgmLink> _Children;
        List<dgmLink> _Parents;
        bool _RapidFire;

        const int shadowOffset = 3;
        const int RoundRadius = 16;
        const int penWidth = 2;
        const int sizeReduction = 6;
        const int GripRectWidth = 6;

        bool _Selected;

        ConceptNode _cn;

        bool Resizing;
        bool ResizeLeft;
        bool ResizeTop;
        bool Moving;
        bool MoveOccurred;
        Point MovePoint;
        dgmNote dNote;
        Cursor oldCursor;
        Rectangle oldBounds;
        Rectangle oldDgmBounds;
        IDiagramControl _Parent;
        int RapidFireSelStart;
        Rectangle captionRect;
        bool TextRetrievedFromNote; // was the current text retrieved by GetCaptionOrSelection() corresponding to dNote?

        // highlighting
        int StartPosHighlight;
        /// <summary>
        /// -1 means no word is currently highlighted.
        /// </summary>
        int EndPosHighlight = -1;
        Color _TextHighlightColor = Color.Red;

        bool _bDrawBorder;

        public dgmNode()
        {
            InitializeComponent();
        }

        public dgmNode(ConceptNode cn) : this(cn, 1.0f) { }

        public dgmNode(ConceptNode cn, float zoom)
        {
            InitializeComponent();
            // Double buffering fix for Windows flicker
            this.SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint, true);

            _Children = new List<dgmLink>();
            _Parents = new List<dgmLink>();

            _cn = cn;
            _RapidFire = false;

            // Model coordinates are unzoomed and are scaled to screen pixels here. A node without
            // a position keeps its designer size and location.
            if (_cn.HasPosition)
            {
                Rectangle r = new Rectangle();
                r.X = (int)(_cn.Left * zoom);
                r.Y = (int)(_cn.Top * zoom);
                r.Width = (int)(_cn.Width * zoom);
                r.Height = (int)(_cn.Height * zoom);
                Bounds = r;
            }
            rtbCaption.Font = cn.Font;
            rtbCaption.DetectUrls = false;
            try
            {
                // Highlight colouring is stripped before the caption is loaded. If the caption is
                // not valid RTF, setting Rtf throws and the caption is loaded as plain text
                // instead.
                rtbCaption.Rtf = CMUtil.ClearRTFHighlights(cn.Caption);
                rtbCaption.BackColor = cn.FillColor;
                // Indents and margins are cleared across the whole text, then the selection is
                // collapsed back to the start.
                rtbCaption.SelectAll();
                rtbCaption.SelectionIndent = 0;
                rtbCaption.SelectionHangingIndent = 0;
                rtbCaption.SelectionRightIndent = 0;
                rtbCaption.RightMargin = 0; // breaks justify, but it is better to have no redundant indent rather than not
                rtbCaption.Select(0, 0);
            }
            catch
            {
                rtbCaption.Text = cn.Caption;
            }
            ResetCaptionHeight();
            CenterCaption();

            // Give the node the Workspace Context Menu so that right-mouse-click gives the standard context menu options
            this.ParentChanged += dgmNode_ParentChanged;

        }

        /// <summary>
        /// The node borrows the container's context menu for itself and its caption, and is raised
        /// above the other children.
        /// </summary>
        void dgmNode_ParentChanged(object sender, EventArgs e)
        {
            _Parent = Parent as IDiagramControl;
            if (_Parent != null)
            {
                Control c = _Parent as Control;
                if (c.ContextMenuStrip != null)
                {
                    ContextMenuStrip = c.ContextMenuStrip;
                    rtbCaption.ContextMenuStrip = c.ContextMenuStrip;
                }
            }
            BringToFront();
        }

        public bool Selected
        {
            get
            {
                return _Selected;
            }
            set
            {
                // Deselecting commits any caption edit. Every change is reported with
                // NodeSelect so the parent can refresh the properties view.
                if (_Selected != value)
                {
                    _Selected = value;
                    if (_Selected)
                    {
                        Focus(); // allows keypresses to get here
                    }
                    else
                    {
                        ApplyCaptionChanges();
                    }
                    if (dNote != null)
                    {
                        dNote.ParentSelected(Selected);
                    }
                    UpdateButtons();
                    BringToFront(); // make sure we are on top, even after deselection of a big node
                    Invalidate();
                    NotifyParent(DgmControlAction.NodeSelect, null); // tell the parent that we are selected
                                                                         // because it has to tell the Properties window.
                }
            }
        }

        public bool TextSelected
        {
            get
            {
                return (!rtbCaption.ReadOnly && (rtbCaption.SelectionLength > 0));
            }
        }

        public bool EditInProgress
        {
            get { return !rtbCaption.ReadOnly; }
        }

        public List<dgmLink> Children
        {
            get { return _Children; }
        }

        public List<dgmLink> Parents
        {
            get { return _Parents; }
        }

        public NodeShape Shape
        {
            get
            {
                return _cn.Shape;
            }
            set
            {
                if (value != _cn.Shape)
                {
                    _cn.Shape = value;
                    ResizeCaption();
                    ResetCaptionHeight();
                    Invalidate();
                }
            }
        }

        public Color EdgeColor
        {
            get
            {
                return _cn.EdgeColor;
            }
            set
            {
                if (value != _cn.EdgeColor)
                {
                    _cn.EdgeColor = value;
                    Invalidate();
                }
            }
        }

        public Color FillColor
        {
            get
            {
                return _cn.FillColor;
            }
            set
            {
                if (value != _cn.FillColor)
                {
                    _cn.FillColor = value;
                    Invalidate();
                }
            }
        }

        public Color TextColor
        {
            get
            {
                return _cn.TextColor;
            }
            set
            {
                if (value != _cn.TextColor)
                {
                    _cn.TextColor = value;
                    rtbCaption.ForeColor = value;
                    rtbCaption.Invalidate();
                }
            }
        }

        public Color TextHighlightColor
        {
            get
            {
                return _TextHighlightColor;
            }
            set
            {
                _TextHighlightColor = value;
            }
        }

        public Font TextFont
        {
            get { return _cn.Font; }
            set
            {
                if (value != _cn.Font)
                {
                    _cn.Font = value;

                    // The caller's selection is saved and restored around the font change.
                    // HideSelection hides the temporary full-text selection meanwhile.
                    bool oldHide = rtbCaption.HideSelection;
                    rtbCaption.HideSelection = true;
                    int selStart = rtbCaption.SelectionStart;
                    int selLength = rtbCaption.SelectionLength;
                    rtbCaption.SelectionStart = 0;
                    rtbCaption.SelectionLength = rtbCaption.TextLength;
                    rtbCaption.Font = value;
                    rtbCaption.SelectionStart = selStart;
                    rtbCaption.SelectionLength = selLength;
                    rtbCaption.HideSelection = oldHide;
                    // A caption in edit mode is not re-centred. That happens when the edit ends.
                    if (rtbCaption.ReadOnly) CenterCaption();

                    // apply to the open note too
                    if (dNote != null) dNote.TextFont = value;
                }
            }
        }

        public Font SelectionFont
        {
            get
            {
                return rtbCaption.SelectionFont;
            }
            set
            {
                rtbCaption.SelectionFont = value;
            }
        }

        public int OpticalXMid
        {
            get
            {
                // get visual middle of node, based on the caption position
                return Left + rtbCaption.Left + rtbCaption.Width / 2;
            }
        }

        public Rectangle CaptionBounds
        {
            get
            {
                return rtbCaption.Bounds;
            }
        }

        public int ImageBottom
        {
            get
            {
                // The rectangle is drawn inset by sizeReduction from the top, so its bottom lies
                // lower by that amount.
                if (Node.Shape == NodeShape.Rectangle)
                {
                    return Top + sizeReduction + ImageHeight;
                }
                else
                {
                    return Top + ImageHeight;
                }
            }
        }

        public Rectangle ImageBounds
        {
            get
            {
                return new Rectangle
                {
                    X = this.Left + ImageOffsetInNode,
                    Y = this.Top + ImageOffsetInNode,
                    Width = ImageWidth,
                    Height = ImageHeight
                };
            }
        }


        public bool DrawBorder
        {
            get
            {
                return _bDrawBorder;
            }
            set
            {
                if (_bDrawBorder != value)
                {
                    _bDrawBorder = value;
                    Invalidate();
                }
            }
        }

        public RichTextBox RTB
        {
            get { return rtbCaption; }
        }

        public bool RapidFire
        {
            get { return _RapidFire; }
            set
            {
                if (value != _RapidFire)
                {
                    _RapidFire = value;
                    RapidFireStateChange();
                }
            }
        }

        // the minimum size of the node - prevent the caption getting cramped, or overlapping the buttons max
        public int MinimumWidth
        {
            // The width needed for the shape margin, the note button and a small caption. With a
            // 20-pixel button this is 6 + 20 + 24 + 1 = 51 for a rectangle and 39 for the other
            // shapes.
            get
            {
                return sizeReduction + btnNote.Width + (Node.Shape == NodeShape.Rectangle ? 24 : 12) + 1;
            }
        }

        public int MinimumHeight
        {
            get
            {
                return Node.Shape == NodeShape.Rectangle ? 25 : 19;
            }
        }

        public dgmNote GetOpenNote
        {
            get
            {
                return dNote;
            }
        }

        public bool HasThisChild(dgmNode dn)
        {
            foreach (dgmLink dl in _Children)
            {
                if (dl.ChildNode == dn)
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Registers the link on both ends. A link without a child node is only recorded in
        /// _Children.
        /// </summary>
        public void AddChild(dgmLink dl)
        {
            _Children.Add(dl);
            if (dl.ChildNode != null)
            {
                dl.ChildNode.Parents.Add(dl);
            }
        }

        // Undo changes to the main RTB, NOT any open note RTB
        public bool RTBUndo()
        {
            if (EditInProgress && rtbCaption.CanUndo)
            {
                rtbCaption.Undo();
                return true;
            }
            return false;
        }

        /// <summary>
        /// Unlinks the child from both the model and the diagram. The method returns right after
        /// removing the link, so the enumeration never continues over the modified list.
        /// </summary>
        public void DeleteChildDeeply(dgmNode dn)
        {
            foreach (dgmLink childDgmLink in _Children)
            {
                if (childDgmLink.ChildNode == dn)
                {
                    if (dn != null)
                        this.Node.DeleteChild(dn.Node);

                    if (childDgmLink.ChildNode != null)
                    {
                        childDgmLink.ChildNode.Parents.Remove(childDgmLink);
                    }

                    _Children.Remove(childDgmLink);

                    // Invalidate the area
                    this.Parent.Invalidate(childDgmLink.Bounds);

                    // Remove the dgmLink control
                    this.Parent.Controls.Remove(childDgmLink);
                    return;
                }
            }
        }

        /// <summary>
        /// This mirrors DeleteChildDeeply from the child's side and likewise returns right after
        /// changing _Parents.
        /// </summary>
        public void DeleteParentDeeply(dgmNode dn)
        {
            foreach (dgmLink curLink in _Parents)
            {
                if (curLink.ParentNode == dn)
                {
                    Node.DeleteParent(dn.Node);
                    curLink.ParentNode.Children.Remove(curLink);
                    _Parents.Remove(curLink);

                    // Invalidate the area
                    this.Parent.Invalidate(curLink.Bounds);

                    // Remove the dgmLink control
                    this.Parent.Controls.Remove(curLink);
                    return;
                }
            }
        }

        // bUseNote may seem strange here, but it is CRUCIAL in order that the note is populated BEFORE the
        // selection is obtained. Otherwise the comparison is to the plain text caption of the node rather than
        // the rich text in the selected node!
        public string GetCaptionOrSelection(out int stPos, bool bUseNote)
        {
            TextRetrievedFromNote = false;
            if (bUseNote && dNote != null)
            {
                // tell the caller that it is retrieved from the note, so that we can properly find the
                // next word and highlight the RTF note appropriately (avoid the ReadOnly function Caption and
                // use Rtf instead).
                TextRetrievedFromNote = true;
                return dNote.GetTextOrSelection(out stPos);
            }

            if (!rtbCaption.ReadOnly && rtbCaption.SelectionLength != 0)
            {
                stPos = rtbCaption.SelectionStart;
                if (RapidFire)
                {
                    string strSel = rtbCaption.SelectedText;
                    // if the last item to rapid fire write was current, then this selection will
                    // inadvertently include the pre-ticked "7", so must remove that.
                    if (stPos < RapidFireSelStart && stPos + rtbCaption.SelectionLength >= RapidFireSelStart - 1)
                    {
                        int pos7 = strSel.IndexOf("7");
                        if (pos7 >= 0)
                        {
                            string strPreTick = "";
                            if (pos7 > 0)
                            {
                                strPreTick = strSel.Substring(0, pos7);
                            }
                            strPreTick = strPreTick + " ";
                            if (pos7 < strSel.Length - 1)
                            {
                                strPreTick = strPreTick + strSel.Substring(pos7 + 1);
                            }
                            strSel = strPreTick;
                        }
                    }
                    return strSel;
                }
                else
                {
                    return rtbCaption.SelectedText;
                }
            }
            // With no selection during rapid fire, only the text typed after the marker is
            // returned, and stPos points at its start.
            if (RapidFire)
            {
                stPos = RapidFireSelStart;
                return rtbCaption.Text.Substring(RapidFireSelStart);
            }
            stPos = 0;
            return rtbCaption.Text;
        }

        public string GetCurrentWord()
        {
            string strRet = "";
            if (!rtbCaption.ReadOnly && rtbCaption.SelectionLength != 0)
            {
                strRet = rtbCaption.SelectedText;
            }
            else if (dNote != null)
            {
                strRet = dNote.GetCurrentWord();
            }
            else
            {

                int Start;

                Start = CMUtil.GetWordStart(rtbCaption.Text, rtbCaption.SelectionStart);
                int wordStart, wordEnd, wordNdPlus1;

                if (CMUtil.GetNextWord(rtbCaption.Text, Start, out wordStart, out wordEnd, out wordNdPlus1))
                {
                    strRet = rtbCaption.Text.Substring(wordStart, wordEnd - wordStart + 1);
                }
            }
            return strRet;
        }

        /// <summary>
        /// lastWordPos == -1 means there is nothing to continue from, and "" is returned. Word end
        /// positions are inclusive, so a word at 4..6 gives Substring(4, 3).
        /// </summary>
        public string HighlightNextWord(int lastWordPos)
        {
            ClearCurrentHighlight();    // remove last highlight

            // When the note supplied the text, highlighting positions refer to the note's text and
            // not to the caption, so the note does the highlighting itself.
            if (dNote != null && TextRetrievedFromNote)
            {
                // if the note was populated (function GetCaptionOrSelection() ) and TextRetrievedFromNote
                // was set and the caller is calling this, then the caller will not be calling ApplyTransform
                // so we let the note itself handle all the highlighting (otherwise we would be highlighting
                // along the RTF text, instead of along the pure text of the RTF note.
                return dNote.HighlightNextWord(lastWordPos);
            }

            int wordNdPlus1;
            if (lastWordPos != -1)
            {
                int start = lastWordPos;
                if (start > 0)
                    start--;    // we need to check the first character too, for word transitions
                if (CMUtil.GetNextWord(rtbCaption.Text, start, out StartPosHighlight, out EndPosHighlight, out wordNdPlus1))
                {
                    ChangeHighlight(true, StartPosHighlight, EndPosHighlight);
                    return rtbCaption.Text.Substring(StartPosHighlight, EndPosHighlight - StartPosHighlight + 1);
                }
            }
            return "";
        }

        /// <summary>
        /// EndPosHighlight == -1 means that nothing is currently highlighted.
        /// </summary>
        void ClearCurrentHighlight()
        {
            if (EndPosHighlight != -1)
            {
                ChangeHighlight(false, StartPosHighlight, EndPosHighlight);
                EndPosHighlight = -1;
            }
        }

        // WARNING! position checking is NOT performed. While the start position in particular appears to have no effect if it is
        // out of range, the end position does. An exception is thrown if the end position is beyond the length + 1! Therefore you
        // must make sure that you play nice with positions!
        void ChangeHighlight(bool Highlight, int stPos, int ndPos)
        {
            // note, you MUST save and restore start and length to avoid highlighting causing the window to scroll when the text
            // changes
            int oldStart = rtbCaption.SelectionStart;
            int oldLength = rtbCaption.SelectionLength;

            rtbCaption.SelectionStart = stPos;
            // ndPos is inclusive, hence the + 1.
            rtbCaption.SelectionLength = ndPos - stPos + 1;
            if (Highlight)
            {
                rtbCaption.SelectionColor = _TextHighlightColor;
            }
            else
            {
                rtbCaption.SelectionColor = _cn.TextColor;
            }
            // Restoring the caller's selection keeps the caret and the scroll position where they
            // were.
            rtbCaption.SelectionStart = oldStart;
            rtbCaption.SelectionLength = oldLength;
        }

        /// <summary>
        /// The drawable shape width, excluding the margin, the button strip and, for rectangles,
        /// the inset on both sides. With Width 150 this is 112 for a rectangle and 124 otherwise.
        /// </summary>
        int ImageWidth
        {
            get
            {
                return Width - sizeReduction -
                    btnNote.Width - (Node.Shape == NodeShape.Rectangle ? sizeReduction * 2 : 0);
            }
        }

        int ImageHeight
        {
            get
            {
                return Height - sizeReduction - (Node.Shape == NodeShape.Rectangle ? sizeReduction : 0);
            }
        }

        int ImageOffsetInNode
        {
            get
            {
                return Node.Shape == NodeShape.Rectangle ? sizeReduction : 0;
            }
        }

        /// <summary>
        /// The x position where the right-hand grab handles start, which is the right edge of the
        /// shape.
        /// </summary>
        int LeftEdgeOfRightGrip
        {
            get
            {
                return ImageOffsetInNode + ImageWidth;
            }
        }

        /// <summary>
        /// Selecting first gives the node focus. The caret is then placed after the last character.
        /// </summary>
        public void StartEditingCaption()
        {
            Selected = true;
            StartCaptionEdit();
            rtbCaption.SelectionStart = rtbCaption.TextLength; // end of text
            rtbCaption.Focus();
        }

        public void OpenOrCloseNote()
        {
            NotifyParent(DgmControlAction.SetUndoPoint, null); // tell the parent that Children has changed
                                                                 // because they need to load it to save to file!
            if (dNote == null)
            {
                OpenNoteForNode();
            }
            else
            {
                dNote.CloseNote();
            }
            UpdateButtons();
        }

        public void LoadNote()
        {
            LoadNoteForNode();
        }

        /// <summary>
        /// Link anchors in parent coordinates: 0 is the top, 1 the right, 2 the bottom and 3 the
        /// left, with the vertical ones on the caption's centre line and the horizontal ones at
        /// mid-height.
        /// </summary>
        public Point[] GetLinkPoints()
        {
            Point[] p = new Point[4];
            p[0].X = p[2].X = OpticalXMid;
            p[1].Y = p[3].Y = (ImageBottom + this.Top) / 2;
            p[0].Y = this.Top;
            p[1].X = this.Left + ImageWidth;
            p[2].Y = ImageBottom;
            p[3].X = this.Left + ImageOffsetInNode;
            return p;
        }

        public Point GetMidPoint()
        {
            return new Point(OpticalXMid, (ImageBottom + this.Top) / 2);
        }

        /// <summary>
        /// Prints at the node's position by translating the origin. OnPaint supplies only the
        /// shape, so the caption text is drawn separately with a font scaled by the page scale.
        /// </summary>
        public void PrintNode(PaintEventArgs pe)
        {
            // Save off the current state.
            GraphicsState state = pe.Graphics.Save();

            // Set the origin to 0,0 so we can draw it without translation
            pe.Graphics.TranslateTransform(this.Left, this.Top);

            OnPaint(pe);
            // Now draw the text.

            // Create stuff for drawing the text
            Brush b = new SolidBrush(rtbCaption.ForeColor);
            RectangleF r = rtbCaption.Bounds;
            // The text rectangle is widened by the horizontal margin on each side.
            r.X -= rtbCaption.Margin.Horizontal;
            r.Width += 2 * rtbCaption.Margin.Horizontal;
            StringFormat sf = StringFormat.GenericTypographic;
            sf.Alignment = StringAlignment.Center;

            // Make a copy of the font whose height is adjusted according to the "printing zoom"
            Font font = new Font(rtbCaption.Font.FontFamily,
                    rtbCaption.Font.Size * pe.Graphics.PageScale,
                    rtbCaption.Font.Style);

            // Finally draw the text now that the origin and scaling has been setup
            pe.Graphics.DrawString(rtbCaption.Text, font, b, r, sf);


            // reset the graphics state to previous value
            pe.Graphics.Restore(state);
        }

        public void Paste()
        {
            rtbCaption.Paste();
        }

        public void Copy()
        {
            rtbCaption.Copy();
        }

        public void Cut()
        {
            rtbCaption.Cut();
        }

        /// <summary>
        /// Returns true when any tree link among the children is hidden.
        /// </summary>
        public bool SubtreeHidden()
        {
            foreach (dgmLink dl in Children)
            {
                if (dl.TreeLink && !dl.Visible)
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Uses the visibility of the first tree link to decide the direction: if it is visible,
        /// the whole subtree is hidden, otherwise it is shown.
        /// </summary>
        public void HideOrShowSubtree()
        {
            SuspendLayout();
            if (Children.Count > 0)
            {
                bool newVis = false;
                foreach (dgmLink dl in Children)
                {
                    if (dl.TreeLink)
                    {
                        newVis = dl.Visible;
                        break;
                    }
                }
                HideOrShowSubtree(newVis);
                Invalidate();
            }
            ResumeLayout();
        }

        /// <summary>
        /// Writes the current RTF to the model without leaving edit mode.
        /// </summary>
        public void CommitRTBChange()
        {
            // not sure if this is preferable, or wait for focus to be lost
            // also, note the comment at the top of the ConceptNode.Caption option
            // and the associated comment for DgmControlAction.NodeSelect
            if (_cn != null) // can trigger before initialisation
            {
                _cn.Caption = rtbCaption.Rtf;
            }
        }

        #region Private Methods

        /// <summary>
        /// The recursion runs before this level's links are hidden or shown, so every descendant of
        /// a tree link takes the same visibility. Non-tree links are left untouched.
        /// </summary>
        private void HideOrShowSubtree(bool bHide)
        {
            foreach (dgmLink dl in Children)
            {
                if (dl.TreeLink)
                {
                    dl.ChildNode.HideOrShowSubtree(bHide);
                    if (bHide)
                    {
                        dl.Hide();
                        dl.ChildNode.Hide();
                    }
                    else
                    {
                        dl.Show();
                        dl.ChildNode.Show();
                    }
                }
            }
        }

        /// <summary>
        /// A new note opens 20 pixels below the node, centred on the caption. A stored size of zero
        /// is replaced by the node's width and a height of 100. The model note is marked open, so
        /// LoadNoteForNode reopens it later.
        /// </summary>
        private void OpenNoteForNode()
        {
            NotifyParent(DgmControlAction.SetUndoPoint, null); // tell the parent that Children has changed
                                                                 // because they need to load it to save to file!
            if (dNote == null)
            {
                dNote = new dgmNote();
                dNote.ContextMenuStrip = ContextMenuStrip;
                dNote.Caption = ShortCaption(rtbCaption.Text);
                dNote.TextFont = TextFont;

                Rectangle r = new Rectangle();
                r.Y = Bottom + 20;
                r.Width = Width;
                r.Height = 100;

                if (_cn.Note == null)
                {
                    _cn.Note = new ConceptNote();
                }

                if (_cn.Note != null)
                {
                    if (_cn.Note.Width == 0)
                    {
                        _cn.Note.Width = r.Width;
                    }
                    if (_cn.Note.Height == 0)
                    {
                        _cn.Note.Height = r.Height;
                    }
                    dNote.RtfText = _cn.Note.RTFText;
                    dNote.Text = _cn.Note.Text;
                    _cn.Note.IsOpen = true;
                    r.Width = _cn.Note.Width;
                    r.Height = _cn.Note.Height;
                    dNote.CNote = _cn.Note;
                }

                dNote.BackColor = _cn.FillColor;
                r.X = OpticalXMid - r.Width / 2;
                dNote.Bounds = r;
                dNote.noteBeingClosedEvent += dNote_noteBeingClosedEvent;
                dNote.noteStillActiveEvent += dNote_noteStillActiveEvent;
            }
            // We want the note to appear in the diagram, but not be one of its
            // children.  Hence we add it to the parent of the node.
            Parent.Controls.Add(dNote);
            // Bring it to the front so we can see it
            dNote.BringToFront();
            dNote.Select();
            dNote.Focus();
        }

        /// <summary>
        /// Only notes stored as open are recreated, using the stored size as it is.
        /// </summary>
        private void LoadNoteForNode()
        {
            if (_cn.Note != null)
            {
                if (_cn.Note.IsOpen)
                {
                    if (dNote == null)
                    {
                        dNote = new dgmNote();
                        dNote.ContextMenuStrip = ContextMenuStrip;
                        dNote.Caption = ShortCaption(rtbCaption.Text);
                        dNote.TextFont = TextFont;

                        Rectangle r = new Rectangle();
                        r.Y = Bottom + 20;

                        dNote.RtfText = _cn.Note.RTFText;
                        dNote.Text = _cn.Note.Text;
                        r.Width = _cn.Note.Width;
                        r.Height = _cn.Note.Height;
                        dNote.CNote = _cn.Note;

                        dNote.BackColor = _cn.FillColor;
                        r.X = OpticalXMid - r.Width / 2;
                        dNote.Bounds = r;
                        dNote.noteBeingClosedEvent += dNote_noteBeingClosedEvent;
                        dNote.noteStillActiveEvent += dNote_noteStillActiveEvent;
                    }
                    // We want the note to appear in the diagram, but not be one of its
                    // children.  Hence we add it to the parent of the node.
                    Parent.Controls.Add(dNote);
                    // Bring it to the front so we can see it
                    dNote.BringToFront();
                    dNote.Select();
                    dNote.Focus();
                }
            }
        }

        /// <summary>
        /// Builds the note title: leading line breaks are dropped, the first line is kept, and that
        /// line is cut to its first four words when the count reports more than four. The result
        /// runs from the start of the first word to the inclusive end of the fourth.
        /// </summary>
        private string ShortCaption(string strIn)
        {
            while (strIn.IndexOf("\n") == 0) // strip any leading line breaks
            {
                strIn = strIn.Substring(1);
            }
            int pos = strIn.IndexOf("\n");
            if (pos > 0)
            {
                strIn = strIn.Substring(0, pos);
            }
            if (CMUtil.GetWordCount(strIn, 5) <= 4)
            {
                return strIn;
            }
            const int st = 0;
            int pos1_start, pos1_end = st, pos1_ndplus1;
            int curStart = st;
            int new5start = st;
            for (int i = 0; i < 4; i++)
            {
                CMUtil.GetNextWord(strIn, curStart, out pos1_start, out pos1_end, out pos1_ndplus1);
                if (i == 0)
                {
                    new5start = pos1_start;
                }
                curStart = pos1_ndplus1;
            }
            return strIn.Substring(new5start, pos1_end - new5start + 1);
        }

        #endregion

        #region Private Event Handlers

        /// <summary>
        /// The subtree button sits just under the note button when a note exists, otherwise at the
        /// top.
        /// </summary>
        private void UpdateButtons()
        {
            if (Selected)
            {
                int top = 0;
                if (_cn.Note != null)
                {
                    btnNote.Enabled = true;
                    btnNote.Show();
                    top = btnNote.Bottom + 1;
                }
                else
                {
                    btnNote.Enabled = false;
                    btnNote.Hide();
                }

                if (_cn.HasTreeChildren())
                {
                    btnSubTree.Enabled = true;
                    btnSubTree.Top = top;
                    btnSubTree.Show();
                }
                else
                {
                    btnSubTree.Enabled = false;
                    btnSubTree.Hide();
                }
            }
            else
            {
                btnNote.Hide();
                btnSubTree.Hide();
            }
        }

        /// <summary>
        /// Switching rapid fire on appends a red marker character "7" in the "WingDings 3" font at
        /// the end of the caption, then records RapidFireSelStart as the text length. The marker
        /// therefore sits at index RapidFireSelStart - 1, and only text typed after it counts as
        /// the rapid-fire entry. Switching off deletes from the marker to the end.
        /// </summary>
        private void RapidFireStateChange()
        {
            NotifyParent(DgmControlAction.RapidFireStateChanged, null); // tell the parent that a selection
                                                                   // is (not) being made, so that the
                                                                   // toolbar can know about it!
            if (RapidFire)
            {
                // The marker can only be inserted in edit mode, so editing is started first if the
                // caption is still read-only.
                if (rtbCaption.ReadOnly)
                {
                    StartCaptionEdit();
                }
                // remember where the current text ends so that we can checkfor preticked boxes
                rtbCaption.SelectionStart = rtbCaption.TextLength;
                rtbCaption.SelectionLength = 0;
                // The caret's font and colour are saved before the marker is written and restored
                // after it, so the user's next characters do not take on the marker's font or red
                // colour.
                Font curFont = rtbCaption.SelectionFont;
                Color col = rtbCaption.SelectionColor;
                rtbCaption.SelectionFont = new Font("WingDings 3", curFont.Size);
                rtbCaption.SelectionColor = Color.Red;
                rtbCaption.SelectedText = "7";

                rtbCaption.SelectionLength = 0;
                rtbCaption.SelectionStart = rtbCaption.TextLength;
                rtbCaption.SelectionFont = curFont;
                rtbCaption.SelectionColor = col;
                // Everything from this index on is the current entry. Other code relies on the
                // marker sitting exactly one character before it.
                RapidFireSelStart = rtbCaption.TextLength;
            }
            else
            {
                // a bug was identified here where an exception for "startIndex" somehow occurred as
                // the delta between RapidFireSelStart and TextLength was zero.
                if (rtbCaption.TextLength >= RapidFireSelStart - 1)
                {
                    // we want to remove the pre-ticked box that is sitting on the end too
                    rtbCaption.SelectionStart = RapidFireSelStart - 1;
                    // Removes the marker together with everything typed after it, restoring the
                    // caption to what it was before rapid fire began.
                    rtbCaption.SelectionLength = rtbCaption.TextLength - RapidFireSelStart + 2;
                    rtbCaption.SelectedText = "";
                }
            }
        }

        /// <summary>
        /// Closing an empty note removes it from the model, which hides the note button.
        /// </summary>
        void dNote_noteBeingClosedEvent()
        {
            if (dNote.Text == "")
            {
                _cn.Note = null;
            }
            dNote = null;
            UpdateButtons();
        }

        void dNote_noteStillActiveEvent()
        {
            Selected = true;    // node might be deselected (called when a note control is clicked whilst the mouse moves
                                // over the node
        }
        #endregion

        #region Overridden Form Methods

        protected override void OnPaint(PaintEventArgs e)
        {
            if (_cn == null || _Parent == null) return; // can occur on load, or after removal from the diagram
            if (!_cn.HasPosition) return;	// a weird first condition situation makes no sense!
                                            // this may now be no longer true. It theoretically is okay to
                                            // have no position - it will be generated

            if (System.Math.Abs(rtbCaption.ZoomFactor - _Parent.CurrentZoom()) > 0.01)
            {
                rtbCaption.ZoomFactor = _Parent.CurrentZoom();
                if (rtbCaption.ReadOnly)
                {
                    CenterCaption();    // ensure vertical & horizontal is done correctly
                }
            }
            rtbCaption.BackColor = _cn.FillColor;

            // Draw node into the Graphics object and fill the background
            Graphics g = e.Graphics;
            System.Drawing.Drawing2D.SmoothingMode oldMode = g.SmoothingMode;
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias;
            Brush bs = new SolidBrush(SystemColors.ButtonShadow);
            Pen p = new Pen(_cn.EdgeColor, penWidth);
            Brush bf = new SolidBrush(_cn.FillColor);

            // Each shape draws its shadow first, offset by shadowOffset, then its outline, then
            // its fill. The fill comes after the outline and covers the inner part of the pen
            // stroke.
            if (_cn.Shape == NodeShape.Oval)
            {
                // Draw the shadow
                g.FillEllipse(bs, shadowOffset, shadowOffset, ImageWidth, ImageHeight);
                // Draw the outline of the ellipse
                g.DrawEllipse(p, 0, 0, ImageWidth, ImageHeight);
                // Fill the inside of the ellipse
                g.FillEllipse(bf, 0, 0, ImageWidth, ImageHeight);
            }

            if (_cn.Shape == NodeShape.Rectangle)
            {
                // Draw the shadow box
                g.FillRectangle(bs, sizeReduction + shadowOffset,
                    sizeReduction + shadowOffset, ImageWidth, ImageHeight);
                // Draw the box
                g.DrawRectangle(p, ImageOffsetInNode, ImageOffsetInNode, 
                    ImageWidth, ImageHeight);
                // Fill the inside of the box
                g.FillRectangle(bf, ImageOffsetInNode, ImageOffsetInNode, 
                    ImageWidth, ImageHeight);
            }

            if (_cn.Shape == NodeShape.Diamond)
            {
                Point[] pts = new Point[4];
                pts[0].X = ImageOffsetInNode + ImageWidth / 2;
                pts[0].Y = ImageOffsetInNode;
                pts[1].X = ImageOffsetInNode + ImageWidth;
                pts[1].Y = ImageOffsetInNode + ImageHeight / 2;
                pts[2].X = pts[0].X;
                pts[2].Y = ImageOffsetInNode + ImageHeight;
                pts[3].X = ImageOffsetInNode;
                pts[3].Y = pts[1].Y;
                for (int i = 0; i < 4; i++)
                {
                    pts[i].Offset(shadowOffset, shadowOffset);
                }
                g.FillPolygon(bs, pts);
                for (int i = 0; i < 4; i++)
                {
                    pts[i].Offset(-shadowOffset, -shadowOffset);
                }
                g.DrawPolygon(p, pts);
                g.FillPolygon(bf, pts);
            }

            if (_cn.Shape == NodeShape.RoundedRectangle)
            {
                Rectangle r = new Rectangle(ImageOffsetInNode, ImageOffsetInNode, ImageWidth, ImageHeight);
                r.Offset(shadowOffset, shadowOffset);
                using (GraphicsPath offsetpath = CreateRoundedRectanglePath(r, RoundRadius))
                {
                    g.FillPath(bs, offsetpath);
                }
                r.Offset(-shadowOffset, -shadowOffset);
                using (GraphicsPath highpath = CreateRoundedRectanglePath(r, RoundRadius))
                {
                    g.DrawPath(p, highpath);
                    g.FillPath(bf, highpath);
                }
            }

            g.SmoothingMode = oldMode;


            // Grab handles mark the four resize corners: top-left, top-right at the shape's right
            // edge (left of the buttons), bottom-right and bottom-left.
            if (_Selected)
            {
                Rectangle r = new Rectangle();
                r.Width = GripRectWidth;
                r.Height = GripRectWidth;
                r.Y = 0;
                r.X = 0;
                ControlPaint.DrawGrabHandle(g, r, true, true);
                r.X = LeftEdgeOfRightGrip;
                ControlPaint.DrawGrabHandle(g, r, true, true);
                r.Y = Height - GripRectWidth;
                ControlPaint.DrawGrabHandle(g, r, true, true);
                r.X = 0;
                ControlPaint.DrawGrabHandle(g, r, true, true);
            }

            if (_bDrawBorder)
            {
                Pen p2 = new Pen(Color.Red, penWidth);
                g.DrawRectangle(p2, 0, 0, ImageOffsetInNode*2 + ImageWidth + penWidth, Height);
            }
            // Draw the rest of the control's visual elements.
            base.OnPaint(e);
        }

        /// <summary>
        /// Emulates transparency. The parent, and then every sibling beneath this node that
        /// overlaps it, is painted into an off-screen bitmap at this node's offset. The bitmap is
        /// then drawn as this node's background, so whatever lies under the shape shows around it.
        /// </summary>
        protected override void OnPaintBackground(PaintEventArgs e)
        {
            // For manual painting of the background
            // http://www.codeproject.com/KB/cs/TransparentControls_CS.aspx
            // Draw the background of the underlying 
            // control onto the buffer
            base.OnPaintBackground(e);

            // Make a new bitmap.
            Bitmap bmp = new Bitmap(Width, Height);

            // Get graphics from the buffer
            Graphics g = Graphics.FromImage(bmp);

            // Setup a rectangle to draw bitmap
            Rectangle rect = new Rectangle(0, 0, Width, Height);
            if (Parent != null)
            {
                // Map this rectangle to the coordinate system
                // of the parent control
                POINT[] p = new POINT[1];
                p[0].X = 0;
                p[0].Y = 0;
                // Maps this control's client origin (0,0) into the parent's client coordinates.
                // The parent is then drawn translated by minus that offset, so only the area under
                // this node lands in the bitmap.
                MapWindowPoints(this.Handle,Parent.Handle,ref p[0], 1);

                // Offset the rectangle
                rect.Offset(p[0].X, p[0].Y);

                // paint parent using bitmap's graphics object
                PaintEventArgs pe = new PaintEventArgs(g, rect);

                // Save state before changing it
                System.Drawing.Drawing2D.GraphicsState state =
                    g.Save();

                try
                {
                    // Translate the graphics object appropriately
                    g.TranslateTransform(-p[0].X, -p[0].Y);

                    InvokePaint(Parent, pe);
                }
                finally
                {
                    // restore the bitmap for drawing further controls and text
                    g.Restore(state);
                }
                // Offset rectangle back
                rect.Offset(-p[0].X, -p[0].Y);
            }
            else
            {
                // Clean background
                g.FillRectangle(SystemBrushes.Control, rect);
            }

            // Iterate the controls collection of the 
            // underlying control to paint its background
            Control.ControlCollection cc = Parent != null ? Parent.Controls : new Control.ControlCollection(this);
            // Controls are walked from the back of the z-order (highest index) towards the front,
            // stopping at this node. Only the controls behind it are drawn, and they are drawn
            // back to front, so nearer siblings overwrite farther ones.
            for (int i = cc.Count - 1; i >= 0; i--)
            {
                Control c = cc[i];
                if (c == this)
                    // We don't want to draw ourself
                    // so once our control found in the collection,
                    // exit the loop
                    break;
                else
                {
                    // Check the control is being overlapped to the transparent control
                    // or not. If overlapped then paint it otherwise no need to paint
                    // it because its not visible from the transparent control
                    if (Bounds.IntersectsWith(c.Bounds) && c.Visible)
                    {
                        // Since the transparent control is not visible, find its location
                        // realtive to its visible parent and then invoke its paint method.
                        System.Drawing.Point p = new System.Drawing.Point();
                        // This is the node's offset relative to the sibling. Translating by its
                        // negative places the sibling's drawing where it appears under this node.
                        p.X = Bounds.X - c.Bounds.X;
                        p.Y = Bounds.Y - c.Bounds.Y;

                        // Offset the rectangle accordingly
                        rect.Offset(p.X, p.Y);

                        // Create new pe
                        PaintEventArgs pe = new PaintEventArgs(g, rect);

                        // Save the bitmap
                        System.Drawing.Drawing2D.GraphicsState state =
                            g.Save();

                        try
                        {
                            // Translate the graphics at the appropriate location
                            g.TranslateTransform(-p.X, -p.Y);

                            // Invoke PaintEvent of the control which
                            // needs to be visible
                            InvokePaint(c, pe);
                        }
                        finally
                        {
                            // Restore the bitmap for further drawing
                            g.Restore(state);
                        }
                    }
                }
            }

            // Draw the bitmap onto the screen
            e.Graphics.DrawImage(bmp, 0, 0);
            g.Dispose();
            bmp.Dispose();
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            if (_cn == null)
            {
                return;
            }
            UpdateCNBounds();
            if (rtbCaption != null)
            {
                ResizeCaption();
                UpdateLinks();
                Invalidate();
            }
        }

        /// <summary>
        /// The model keeps unzoomed coordinates. Screen bounds are divided by the current zoom, so
        /// at zoom 2 a Left of 100 is stored as 50. The constructor multiplies by zoom to go back,
        /// and each integer cast truncates.
        /// </summary>
        private void UpdateCNBounds()
        {
            if (_Parent != null)
            {
                Rectangle r = Bounds;
                float currentZoom = _Parent.CurrentZoom();
                r.X = (int)(r.Left / currentZoom);
                r.Y = (int)(r.Top / currentZoom);
                r.Width = (int)(r.Width / currentZoom);
                r.Height = (int)(r.Height / currentZoom);
                _cn.Bounds = r;
            }
        }

        /// <summary>
        /// Fits the caption box inside the drawn shape. For an oval, the largest inscribed
        /// rectangle has half-sides a/√2 and b/√2. With Width 150 and Height 94, a = 62 and b = 44,
        /// giving the box (19, 13, 86, 62).
        /// </summary>
        private void ResizeCaption()
        {
            if (_cn.Shape == NodeShape.Oval)
            {
                // determine size of maximum inscribed rectangle in ellipse
                // determine size of ellipse
                // ellipse: x^2/a^2 + y^2/b^2 = 1
                // or y = +/-(b/a)(a^2 - x^2)^1/2
                // and the extremities of the rectangle will be (a 1/2^1/2, b 1/2 ^1/2)
                int a = ImageWidth / 2;
                int b = (Height - sizeReduction) / 2;
                int dx = (int)(a / Math.Sqrt(2));
                int dy = (int)(b / Math.Sqrt(2));
                int midx = a;
                int midy = b;
                captionRect.X = midx - dx;
                captionRect.Y = midy - dy;
                captionRect.Width = dx + dx;
                captionRect.Height = dy + dy;
                rtbCaption.Bounds = captionRect;
            }
            else if (_cn.Shape == NodeShape.Rectangle)
            {
                captionRect.X = ImageOffsetInNode + 1;
                captionRect.Y = ImageOffsetInNode + 1;
                captionRect.Width = ImageWidth - penWidth;
                captionRect.Height = ImageHeight - penWidth;
                rtbCaption.Bounds = captionRect;
            }
            else if (_cn.Shape == NodeShape.Diamond)
            {
                // The middle half of the diamond in each direction is used, starting a quarter of
                // the way in.
                captionRect.X = ImageOffsetInNode + ImageWidth / 4;
                captionRect.Y = ImageOffsetInNode + ImageHeight / 4;
                captionRect.Width = ImageWidth / 2;
                captionRect.Height = ImageHeight / 2;
                rtbCaption.Bounds = captionRect;
            }
            else if (_cn.Shape == NodeShape.RoundedRectangle)
            {
                // The box is inset by half the corner radius (8 pixels) on each side, so the text
                // stays clear of the rounded corners.
                int gap = RoundRadius / 2;
                captionRect.X = ImageOffsetInNode + gap;
                captionRect.Y = ImageOffsetInNode + gap;
                captionRect.Width = ImageWidth - RoundRadius;
                captionRect.Height = ImageHeight - RoundRadius;
                rtbCaption.Bounds = captionRect;
            }
            if (rtbCaption.ReadOnly)
            {
                CenterCaption();
            }
        }

        /// <summary>
        /// This is the reverse of ResizeCaption: it computes the node size the current caption box
        /// needs. The node only ever grows here. For example, an oval caption 86 wide needs 121 + 6
        /// + 20 = 147, so a 150-wide node stays 150.
        /// </summary>
        private void ResizeNodeFromCaption()
        {
            Size s = Size;
            if (_cn.Shape == NodeShape.Oval)
            {
                s.Width = (int)(rtbCaption.Width * Math.Sqrt(2));
                s.Width += sizeReduction + btnNote.Width;
                s.Height = (int)(rtbCaption.Height * Math.Sqrt(2));
                s.Height += sizeReduction;
            }
            else if (_cn.Shape == NodeShape.Rectangle)
            {
                s.Width = rtbCaption.Width + penWidth;
                s.Width += sizeReduction + btnNote.Width + sizeReduction * 2;
                s.Height = rtbCaption.Height + penWidth;
                s.Height += sizeReduction * 2;
            }
            else if (_cn.Shape == NodeShape.Diamond)
            {
                s.Width = rtbCaption.Width * 2;
                s.Width += sizeReduction + btnNote.Width;
                s.Height = rtbCaption.Height * 2;
                s.Height += sizeReduction;
            }
            else if (_cn.Shape == NodeShape.RoundedRectangle)
            {
                s.Width = rtbCaption.Width + RoundRadius;
                s.Width += sizeReduction + btnNote.Width;
                s.Height = rtbCaption.Height + RoundRadius;
                s.Height += sizeReduction;
            }
            if (s.Width < Width)
            {
                s.Width = Width;
            }
            if (s.Height < Height)
            {
                s.Height = Height;
            }
            if (s != Size)
            {
                Size = s;
            }
        }

        /// <summary>
        /// Centres the text horizontally, then centres the caption box vertically inside
        /// captionRect. With a single line, font height 13, zoom 1 and margin 6, the text height is
        /// 19. In a 62-high box at top 13, the caption then moves to top 13 + (62 - 19) / 2 = 34.
        /// </summary>
        private void CenterCaption()
        {
            bool oldHide = rtbCaption.HideSelection;
            // HideSelection is forced on while the whole text is selected, so the temporary
            // selection never flashes.
            rtbCaption.HideSelection = true;
            // seems to work by setting caption to NotSelected...
            rtbCaption.SelectionLength = rtbCaption.TextLength;
            rtbCaption.SelectionAlignment = HorizontalAlignment.Center;
            rtbCaption.SelectionLength = 0;
            rtbCaption.HideSelection = oldHide;
            Font fnt = rtbCaption.Font;
            int numChars = rtbCaption.Text.Length;
            int rtbMargin = rtbCaption.Margin.Vertical;
            Point firstPoint = rtbCaption.GetPositionFromCharIndex(0);
            Point lastPoint = rtbCaption.GetPositionFromCharIndex(numChars);
            int lineHeightApprox = (int)(fnt.Height * rtbCaption.ZoomFactor);
            int textHeight = lastPoint.Y - firstPoint.Y + lineHeightApprox + rtbMargin;
            // When the text has outgrown a shrunken caption box, the full captionRect is restored
            // before measuring again.
            if (textHeight > rtbCaption.Height && rtbCaption.Height < captionRect.Height)
            { // note that 2 lines fit in the original captionRect, so we should use it during the search for rtbCaption size
                rtbCaption.Bounds = captionRect;
            }

            if (textHeight < captionRect.Height)
            {
                int top = captionRect.Top + (captionRect.Height - textHeight) / 2;
                rtbCaption.SetBounds(captionRect.Left, top, captionRect.Width, textHeight);
            }
            else
            {
                // Text taller than captionRect stays pinned to its top.
                if (rtbCaption.Top != captionRect.Top)
                {
                    rtbCaption.Top = captionRect.Top;
                }
            }
        }

        /// <summary>
        /// Builds the outline from four corner arcs of diameter 2 × cornerRadius (32 pixels for
        /// RoundRadius 16), joined by straight edges, and closes the figure.
        /// </summary>
        internal static GraphicsPath CreateRoundedRectanglePath(Rectangle rect, int cornerRadius)
        {
            GraphicsPath roundedRect = new GraphicsPath();
            roundedRect.AddArc(rect.X, rect.Y, cornerRadius * 2, cornerRadius * 2, 180, 90);
            roundedRect.AddLine(rect.X + cornerRadius, rect.Y, rect.Right - cornerRadius * 2, rect.Y);
            roundedRect.AddArc(rect.X + rect.Width - cornerRadius * 2, rect.Y, cornerRadius * 2, cornerRadius * 2, 270, 90);
            roundedRect.AddLine(rect.Right, rect.Y + cornerRadius * 2, rect.Right, rect.Y + rect.Height - cornerRadius * 2);
            roundedRect.AddArc(rect.X + rect.Width - cornerRadius * 2, rect.Y + rect.Height - cornerRadius*2, cornerRadius * 2, cornerRadius * 2, 0, 90);
            roundedRect.AddLine(rect.Right - cornerRadius * 2, rect.Bottom, rect.X + cornerRadius * 2, rect.Bottom);
            roundedRect.AddArc(rect.X, rect.Bottom - cornerRadius * 2, cornerRadius * 2, cornerRadius * 2, 90, 90);
            roundedRect.AddLine(rect.X, rect.Bottom - cornerRadius * 2, rect.X, rect.Y + cornerRadius * 2);
            roundedRect.CloseFigure();
            return roundedRect;
        }

        protected override void OnMove(EventArgs e)
        {
            base.OnMove(e);
            if (_cn == null)
            {
                return;
            }
            UpdateCNBounds();
            UpdateLinks();
            if (dNote != null)
            {
                // An open note follows the node, staying 20 pixels below it and centred on the
                // caption.
                dNote.SetBounds(OpticalXMid - dNote.Width / 2, Bottom + 20, dNote.Width, dNote.Height);
            }
            Invalidate();
        }

        private void UpdateLinks()
        {
            foreach (dgmLink dl in Children)
            {
                dl.CalculateBounds();
            }
            foreach (dgmLink dl in Parents)
            {
                dl.CalculateBounds();
            }
        }

        protected override void OnMouseClick(MouseEventArgs e)
        {
            base.OnMouseClick(e);
            NotifyParent(DgmControlAction.dcaClick, e);
            // Clicking the node body ends any caption edit. Shift or Ctrl asks the parent for a
            // multi-selection instead of a single one.
            ApplyCaptionChanges();
            bool bSingleSelect = false;
            if ((ModifierKeys & (Keys.Shift | Keys.Control)) == 0)
            {
                bSingleSelect = true;
            }
            if (_Parent != null)
            {
                if (_Parent.DiagramChildAction(this, DgmControlAction.MouseClick, bSingleSelect))
                {
                    Selected = true;
                }
            }
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (LinkMouseDown(e))
            {
                return;
            }
            ApplyCaptionChanges();
            if (_Selected && _Parent.SelectionCount() == 1)
            {
                // A press starts a resize only inside one of the four GripRectWidth corner
                // squares, which needs both X and Y to fall in an edge band. On the right side,
                // anything at or beyond LeftEdgeOfRightGrip counts, including the button strip.
                // Resizing is also only offered when this node is the only one selected.
                if (e.X > GripRectWidth && e.X < LeftEdgeOfRightGrip ||
                    e.Y > GripRectWidth && e.Y < Height - GripRectWidth)
                {
                }
                else
                {
                    Resizing = true;
                    ResizeLeft = e.X <= GripRectWidth;
                    ResizeTop = e.Y <= GripRectWidth;
                    oldCursor = Cursor;
                    Cursor = Cursors.SizeAll;
                    oldBounds = Bounds;
                    NotifyParent(DgmControlAction.SetUndoPoint, null); // tell the parent that Children has changed
                                                                         // because they need to load it to save to file!
                }
            }
            if (!Resizing)
            {
                StartMoving(e);
            }
        }

        private void StartMoving(MouseEventArgs e)
        {
            // Raising the node at the start of a drag keeps it above its neighbours while it
            // moves.
            BringToFront(); // safety - double click maximum safety, even if someone right-clicks the next door node (which
                            // does NOT select it!), That node will be brought to the front...
            MovePoint = new Point(e.X, e.Y);
            Moving = true;
            MoveOccurred = false;
            oldBounds = Bounds;
            if (_Parent != null)
            {
                oldDgmBounds = Rectangle.Union(Parent.Bounds, _Parent.GetDgmBounds());
            }
            else
            {
                oldDgmBounds = Parent.Bounds;
            }
            NotifyParent(DgmControlAction.SetUndoPoint, null); // tell the parent that Children has changed
                                                                 // because they need to load it to save to file!
        }
        private void NotifyParent(DgmControlAction dca, object details)
        {
            if (_Parent != null)
            {
                _Parent.DiagramChildAction(this, dca, details);
            }
        }

        protected override void OnMouseEnter(EventArgs e)
        {
            base.OnMouseEnter(e);
            // Asks the parent whether this node could be a link target, unless the border already
            // shows.
            if (_Parent != null && !_bDrawBorder)
            {
                _Parent.PossibleLinkTarget(_cn);
            }
        }

        protected override void OnMouseLeave(EventArgs e)
        {
            base.OnMouseLeave(e);
            if (_bDrawBorder)
            {
                _bDrawBorder = false;
                Invalidate();
            }
        }

        /// <summary>
        /// The red border shows when the parent accepts this node as a link target, and disappears
        /// once the pointer moves right of the shape into the button strip.
        /// </summary>
        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            if (LinkMouseMove(e))
            {
                return;
            }
            if (_bDrawBorder)
            {
                if (e.X > LeftEdgeOfRightGrip)
                {
                    _bDrawBorder = false;
                    Invalidate();
                }
            }
            else
            {
                if (_Parent != null && !_bDrawBorder && _Parent.PossibleLinkTarget(_cn))
                {
                    _bDrawBorder = true;
                    Invalidate();
                    _Parent.DiagramChildAction(this, DgmControlAction.LinkCandidateChanged, null);
                }
            }
            if (Resizing)
            {
                Rectangle r = Bounds;
                if (ResizeLeft)
                {
                    // A left or top drag moves that edge while Right or Bottom stays fixed. The 3
                    // pixels are about half a grip square, so the edge follows the grip's centre.
                    r.X = r.X + e.X - 3;
                    r.Width = Right - r.X;
                }
                else
                {
                    // On the right, the strip beyond the shape (the note and subtree buttons) is
                    // kept. For example, with Width 150 and LeftEdgeOfRightGrip 118 the width
                    // becomes e.X + 29, so the mouse at x = 130 gives 159.
                    r.Width = e.X + (Width - (LeftEdgeOfRightGrip + 3));
                }
                if (ResizeTop)
                {
                    r.Y = r.Y + e.Y - 3;
                    r.Height = Bottom - r.Y;
                }
                else
                {
                    r.Height = e.Y + 3;
                }
                // Sizes are clamped to MinimumWidth and MinimumHeight, so the caption and buttons
                // always fit.
                if (r.Height < MinimumHeight)
                {
                    r.Height = MinimumHeight;
                }
                if (r.Width < MinimumWidth)
                {
                    r.Width = MinimumWidth;
                }
                Bounds = r;
            }
            else if (Moving)
            {
                KeepMoving(e);
            }
            if (_Parent != null)
            {
                // The move is reported to the parent in parent coordinates.
                MouseEventArgs e2 = new MouseEventArgs(e.Button, e.Clicks, e.X + Left, e.Y + Top, e.Delta);
                NotifyParent(DgmControlAction.LinkMouseMove, e2);
            }
        }

        /// <summary>
        /// Moves only once the pointer has travelled at least the tolerance from MovePoint. The
        /// tolerance is 2 pixels before the first move of a drag and 1 pixel afterwards.
        /// </summary>
        private void KeepMoving(MouseEventArgs e)
        {
            // make the tolerance lower the 2nd time your move the mouse for the same dragging operation (to avoid irritating 1-pixel moves
            // that may occur on completion of a drag if the mouse is pushed whilst lifting it up)
            if (Moving && _Parent != null)
            {
                int tolerance = 2;
                if (MoveOccurred)
                {
                    tolerance = 1;
                }
                if (Math.Abs(e.X - MovePoint.X) >= tolerance || Math.Abs(e.Y - MovePoint.Y) >= tolerance)
                {
                    Rectangle r = Bounds;
                    r.X += e.X - MovePoint.X;
                    r.Y += e.Y - MovePoint.Y;
                    Rectangle grb = _Parent.GetDgmBounds();
                    // The node is held inside the diagram bounds only after those bounds have
                    // grown by at least the node's own size since the drag started. Each axis is
                    // checked separately, so a blocked vertical move still allows horizontal
                    // movement.
                    if (grb.Height >= oldDgmBounds.Height + Height)
                    {
                        if (r.Bottom > grb.Bottom || r.Top < grb.Top)
                        {
                            r.Y = Bounds.Y;
                        }
                    }
                    if (grb.Width >= oldDgmBounds.Width + Width)
                    {
                        if (r.Right > grb.Right || r.Left < grb.Left)
                        {
                            r.X = Bounds.X;
                        }
                    }
                    if (r != Bounds)
                    {
                        // With several nodes selected, this node does not move itself. It reports
                        // the delta with MoveSelection, and the parent moves the whole selection.
                        if (Selected && _Parent.SelectionCount() > 1)
                        {
                            Point pt = new Point(r.X - Bounds.X, r.Y - Bounds.Y);
                            NotifyParent(DgmControlAction.MoveSelection, pt);
                        }
                        else
                        {
                            Bounds = r;
                        }
                        MoveOccurred = true;
                    }
                }
            }
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            if (LinkMouseUp(e))
            {
                return;
            }
            Resizing = false;
            StopMoving();
            Cursor = oldCursor;
        }

        /// <summary>
        /// Delete and Ctrl+Z are handed to the parent. Return selects the node or starts an edit,
        /// Space toggles selection, and all other keys are forwarded.
        /// </summary>
        protected override void OnKeyDown(KeyEventArgs e)
        {
            base.OnKeyDown(e);
            if (e.KeyCode == Keys.Delete)
            {
                e.Handled = true;
                e.SuppressKeyPress = true;
                NotifyParent(DgmControlAction.DeleteNode, null);
            }
            else if ((e.Modifiers & Keys.Control) != 0 && e.KeyCode == Keys.Z)
            {
                e.Handled = true;
                e.SuppressKeyPress = true;
                NotifyParent(DgmControlAction.Undo, null);
            }
            else if (e.KeyCode == Keys.Return)
            {
                if (!Selected)
                {
                    if (_Parent != null)
                    {
                        if (_Parent.DiagramChildAction(this, DgmControlAction.MouseClick, true))
                        {
                            Selected = true;
                        }
                    }
                }
                else if (!EditInProgress)
                {
                    StartCaptionEdit();
                }
                e.Handled = true;
                e.SuppressKeyPress = true;
            }
            else if (e.KeyCode == Keys.Escape)
            {
                Selected = false;
                e.Handled = true;
                e.SuppressKeyPress = true;
            }
            else if (e.KeyCode == Keys.Space)
            {
                if (!Selected)
                {
                    if (_Parent != null)
                    {
                        if (_Parent.DiagramChildAction(this, DgmControlAction.MouseClick, true))
                        {
                            Selected = true;
                        }
                    }
                }
                else
                {
                    Selected = false;
                }
                e.Handled = true;
                e.SuppressKeyPress = true;
            }
            else
            {
                NotifyParent(DgmControlAction.KeyDown, e);
            }
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            base.OnKeyPress(e);
            if (rtbCaption.ReadOnly)
            {
                NotifyParent(DgmControlAction.KeyPress, e);
            }
        }

        #endregion

        /// <summary>
        /// Every drag or resize begins with SetUndoPoint. This ends it with UnsetUndoPoint
        /// when the bounds did not change, or with SelectionMoved when they did, so each start has
        /// exactly one matching end.
        /// </summary>
        private void StopMoving()
        {
            Moving = false;
            MoveOccurred = false;
            if (oldBounds == Bounds)
            {
                NotifyParent(DgmControlAction.UnsetUndoPoint, null);
            }
            else
            {
                NotifyParent(DgmControlAction.SelectionMoved, null);
            }
        }

        bool LinkMouseDown(MouseEventArgs e)
        {
            dgmLink dl = GetSelectedLink();
            if (dl != null)
            {
                if (dl.Bounds.Contains(e.X + Left, e.Y + Top))
                {
                    // Converts the node's client coordinates into the link's coordinates through
                    // their shared parent.
                    MouseEventArgs e2 = new MouseEventArgs(e.Button, e.Clicks, e.X + Left - dl.Left, e.Y + Top - dl.Top, e.Delta);
                    if (dl.WantMouseDown(e2))
                    {
                        dl.HandleMouseDown(e2);
                        return true;
                    }
                }
            }
            return false;
        }

        /// <summary>
        /// Unlike down and up, a move is forwarded without a bounds test, so the selected link
        /// decides whether it wants it.
        /// </summary>
        bool LinkMouseMove(MouseEventArgs e)
        {
            dgmLink dl = GetSelectedLink();
            if (dl != null)
            {
                MouseEventArgs e2 = new MouseEventArgs(e.Button, e.Clicks, e.X + Left - dl.Left, e.Y + Top - dl.Top, e.Delta);
                if (dl.WantMouseMove(e2))
                {
                    dl.HandleMouseMove(e2);
                    return true;
                }
            }
            return false;
        }

        bool LinkMouseUp(MouseEventArgs e)
        {
            dgmLink dl = GetSelectedLink();
            if (dl != null)
            {
                if (dl.Bounds.Contains(e.X + Left, e.Y + Top))
                {
                    MouseEventArgs e2 = new MouseEventArgs(e.Button, e.Clicks, e.X + Left - dl.Left, e.Y + Top - dl.Top, e.Delta);
                    if (dl.WantMouseUp(e2))
                    {
                        dl.HandleMouseUp(e2);
                        return true;
                    }
                }
            }
            return false;
        }

        /// <summary>
        /// Parent links are checked first, and the first selected link found is used.
        /// </summary>
        dgmLink GetSelectedLink()
        {
            foreach (dgmLink dl in _Parents)
            {
                if (dl.Selected)
                {
                    return dl;
                }
            }
            foreach (dgmLink dl in _Children)
            {
                if (dl.Selected)
                {
                    return dl;
                }
            }
            return null;
        }

        /// <summary>
        /// Ends an edit. Rapid fire is switched off first so its marker is removed before the RTF
        /// is written to the model. Only then is the caption resized, centred and made read-only.
        /// When the caption is already read-only, this does nothing.
        /// </summary>
        private void ApplyCaptionChanges()
        {
            if (!rtbCaption.ReadOnly)
            {
                RapidFire = false;
                NotifyParent(DgmControlAction.SetUndoPoint, null); // tell the parent that Children has changed
                                                                     // because they need to load it to save to file!
                _cn.Caption = rtbCaption.Rtf;
                rtbCaption.BorderStyle = BorderStyle.None;
                rtbCaption.SelectionLength = 0;
                ResetCaptionHeight();
                CenterCaption();
                rtbCaption.ReadOnly = true;
                NotifyParent(DgmControlAction.RTBLeft, null);
            }
        }

        #region Properties

        public ConceptNode Node
        {
            get
            {
                return _cn;
            }
        }
        #endregion

        private void rtbCaption_MouseEnter(object sender, EventArgs e)
        {
            if (_Parent != null && !_bDrawBorder && _Parent.PossibleLinkTarget(_cn))
            {
                _bDrawBorder = true;
                Invalidate();
            }
        }

        private void rtbCaption_MouseLeave(object sender, EventArgs e)
        {
            if (!_bDrawBorder)
            {
                _bDrawBorder = false;
                Invalidate();
            }

        }

        private void rtbCaption_MouseDown(object sender, MouseEventArgs e)
        {
            if (rtbCaption.ReadOnly)
            {
                StartMoving(e);
            }
        }

        private void rtbCaption_MouseMove(object sender, MouseEventArgs e)
        {
            if (rtbCaption.ReadOnly)
            {
                KeepMoving(e);
            }
        }

        private void rtbCaption_MouseUp(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right)
            {
                // a right mouse click in the caption also shows the popup menu
                if (rtbCaption.ContextMenuStrip != null)
                {
                    rtbCaption.ContextMenuStrip.Show();
                }
            }
            StopMoving();
            if (rtbCaption.ReadOnly)
            {
                rtbCaption.SelectionLength = 0;
            }
        }

        private void rtbCaption_MouseClick(object sender, MouseEventArgs e)
        {
            // A click that ends a drag does not select or edit. A click on an already selected
            // node starts editing.
            if (MoveOccurred)
            {
                return;
            }
            NotifyParent(DgmControlAction.dcaClick, e);
            if (Selected)
            {
                if (_Parent != null)
                {
                    if (_Parent.DiagramChildAction(this, DgmControlAction.MouseClick, true))
                    {
                        Selected = true;
                    }
                }
                StartCaptionEdit();
            }
            else
            {
                bool bSingleSelect = false;
                if ((ModifierKeys & (Keys.Shift | Keys.Control)) == 0)
                {
                    bSingleSelect = true;
                }
                if (_Parent != null)
                {
                    if (_Parent.DiagramChildAction(this, DgmControlAction.MouseClick, bSingleSelect))
                    {
                        Selected = true;
                    }
                }
            }
        }

        private void StartCaptionEdit()
        {
            // Editing uses the full captionRect, undoing the vertical shrink from CenterCaption,
            // and shows a border.
            rtbCaption.Bounds = captionRect;
            rtbCaption.BorderStyle = BorderStyle.FixedSingle;
            rtbCaption.HideSelection = false; // temporary
            rtbCaption.ReadOnly = false;
            rtbCaption.Focus();
            NotifyParent(DgmControlAction.RTBCaretMoved, null);
        }

        private void btnNote_Click(object sender, EventArgs e)
        {
            OpenOrCloseNote();
        }

        private void btnSubTree_Click(object sender, EventArgs e)
        {
            HideOrShowSubtree();
        }

        private void rtbCaption_KeyDown(object sender, KeyEventArgs e)
        {
            // Text typed next to the marker would take on the marker's font. During rapid fire,
            // the formatting is copied from the character at RapidFireSelStart - 2. Otherwise it
            // is reset to the node's font and colour.
            if (rtbCaption.SelectionFont != null && rtbCaption.SelectionFont.Name == "Wingdings 3") // only place that we can have rapid fire characters when typing (where a Q Q placement has occurred) or previously
            {
                if (RapidFire && RapidFireSelStart > 1) // i.e. prior to this character, we had a tick-box
                {
                    int oldStart = rtbCaption.SelectionStart;
                    int oldLength = rtbCaption.SelectionLength;
                    rtbCaption.Select(RapidFireSelStart - 2, 1); // select the final ticked box for rapid fire, so that we can grab its formatting
                    Font f = rtbCaption.SelectionFont;
                    Color c = rtbCaption.SelectionColor;
                    rtbCaption.SelectionStart = oldStart; // return to original selection that the character key press character(s) were to update, reusing the
                    rtbCaption.SelectionLength = oldLength; // formatting retrieved above for rapid fire insertions.
                    rtbCaption.SelectionFont = f;
                    rtbCaption.SelectionColor = c;
                }
                else // we are not doing rapid-fire, so this selection must never be possible in normal use - reset it to
                    // the settings of the node, in case a paste has happened!
                {
                    rtbCaption.SelectionFont = TextFont;
                    rtbCaption.SelectionColor = TextColor;
                }
            }
            // Currently, I am disabling all RTB changes in rapid-fire mode when the SelectionStart is before the rapid fire start
            if (RapidFire)
            {
                // Keys pressed while the caret is before the rapid-fire start are swallowed, and
                // the caret is pushed back to the start. This keeps the existing caption and the
                // marker unchanged.
                if (rtbCaption.SelectionStart < RapidFireSelStart)
                {
                    e.Handled = true;
                    e.SuppressKeyPress = true;
                    rtbCaption.SelectionStart = RapidFireSelStart;
                }
                // Return or Tab ends one entry. The text after the marker is cut out as RTF,
                // handed to the parent with RapidFireText, and the caption is left ending at the
                // marker, ready for the next entry. Nothing is sent when nothing has been typed
                // after the marker.
                if (e.KeyCode == Keys.Return || e.KeyCode == Keys.Tab)
                {
                    if (rtbCaption.TextLength > RapidFireSelStart)
                    {
                        rtbCaption.SelectionStart = RapidFireSelStart;
                        rtbCaption.SelectionLength = rtbCaption.TextLength - RapidFireSelStart + 1;
                        string strText = rtbCaption.SelectedRtf;
                        rtbCaption.SelectedText = "";
                        NotifyParent(DgmControlAction.RapidFireText, strText);
                    }
                    e.Handled = true;
                    e.SuppressKeyPress = true;
                }
                else if (e.KeyCode == Keys.Q && (e.Modifiers & Keys.Control) != 0 && (e.Modifiers & Keys.Shift) != 0) // startup rapid typing
                {
                    NotifyParent(DgmControlAction.KeyDown, e);
                }
                else if (e.KeyCode == Keys.Escape)
                {
                    // RapidFire is cleared here first, which removes the marker. The Escape branch
                    // below then ends the edit, so the stored caption never contains the marker.
                    e.Handled = true;
                    e.SuppressKeyPress = true;
                    RapidFire = false;
                }
                else if (e.KeyCode == Keys.Back)
                {
                    // Backspace is blocked when nothing has been typed after the marker, so the
                    // marker itself cannot be deleted.
                    if (rtbCaption.TextLength <= RapidFireSelStart)
                    {
                        e.Handled = true;
                        e.SuppressKeyPress = true;
                    }
                }
            }
            else if (e.KeyCode == Keys.Q && (e.Modifiers & Keys.Control) != 0 && (e.Modifiers & Keys.Shift) != 0) // startup rapid typing
            {
                NotifyParent(DgmControlAction.KeyDown, e);
            }

            if (e.KeyCode == Keys.Escape)
            {
                if (!rtbCaption.ReadOnly)
                {
                    ApplyCaptionChanges();
                }
                else
                {
                    Selected = false;
                }
                e.Handled = true;
                e.SuppressKeyPress = true;
            }
            else if (rtbCaption.ReadOnly)
            {
                if (e.KeyCode == Keys.Return)
                {
                    if (!Selected)
                    {
                        if (_Parent != null)
                        {
                            if (_Parent.DiagramChildAction(this, DgmControlAction.MouseClick, true))
                            {
                                Selected = true;
                            }
                        }
                    }
                    else
                    {
                        StartCaptionEdit();
                    }
                    e.Handled = true;
                    e.SuppressKeyPress = true;
                }
                else if (e.KeyCode == Keys.Space)
                {
                    if (!Selected)
                    {
                        if (_Parent != null)
                        {
                            if (_Parent.DiagramChildAction(this, DgmControlAction.MouseClick, true))
                            {
                                Selected = true;
                            }
                        }
                    }
                    else
                    {
                        Selected = false;
                    }
                    e.Handled = true;
                    e.SuppressKeyPress = true;
                }
                else
                {
                    NotifyParent(DgmControlAction.KeyDown, e);
                }
            }
            else
            {
                if ((e.Modifiers & Keys.Control) != 0)
                {
                    if (e.KeyCode == Keys.B || e.KeyCode == Keys.I || e.KeyCode == Keys.U)
                    {
                        Font f = rtbCaption.SelectionFont;
                        FontStyle fs = FontStyle.Regular;
                        if (e.KeyCode == Keys.B)
                        {
                            if (f.Bold)
                            {
                                fs = f.Style & (FontStyle.Italic | FontStyle.Underline);
                            }
                            else
                            {
                                fs = f.Style | FontStyle.Bold;
                            }
                        }
                        else if (e.KeyCode == Keys.I)
                        {
                            if (f.Italic)
                            {
                                fs = f.Style & (FontStyle.Bold | FontStyle.Underline);
                            }
                            else
                            {
                                fs = f.Style | FontStyle.Italic;
                            }
                        }
                        else // U
                        {
                            if (f.Underline)
                            {
                                fs = f.Style & (FontStyle.Bold | FontStyle.Italic);
                            }
                            else
                            {
                                fs = f.Style | FontStyle.Underline;
                            }
                        }
                        Font f2 = new Font(f, fs);
                        rtbCaption.SelectionFont = f2;
                        e.Handled = true;
                        e.SuppressKeyPress = true;
                    }
                    else if (e.KeyCode == Keys.A)
                    {
                        rtbCaption.SelectAll();
                        e.Handled = true;
                        e.SuppressKeyPress = true;
                    }
                }
                NotifyParent(DgmControlAction.RTBKeyDown, e);
            }
        }

        private void rtbCaption_TextChanged(object sender, EventArgs e)
        {
            // The height follows the text during normal editing but not during rapid fire.
            if (!RapidFire && !rtbCaption.ReadOnly)
            {
                ResetCaptionHeight();
            }
        }

        /// <summary>
        /// Measures the text height from the position of the first character to the position just
        /// past the last one, plus one zoomed line height and the vertical margin. The caption box
        /// only grows, never shrinks, and the node then grows to fit it.
        /// </summary>
        private void ResetCaptionHeight()
        {
            Font fnt = rtbCaption.Font;
            int numChars = rtbCaption.Text.Length;
            int rtbMargin = rtbCaption.Margin.Vertical;
            Point firstPoint = rtbCaption.GetPositionFromCharIndex(0);
            Point lastPoint = rtbCaption.GetPositionFromCharIndex(numChars);
            int lineHeightApprox = (int)(fnt.Height * rtbCaption.ZoomFactor);
            int textHeight = lastPoint.Y - firstPoint.Y + lineHeightApprox + rtbMargin;

            if (textHeight > rtbCaption.Height)
            {
                rtbCaption.Height = textHeight;
            }

            ResizeNodeFromCaption();
        }

        /// <summary>
        /// On a selected, read-only caption, the first printable key (code 32 or above, without
        /// Ctrl) starts editing and is inserted at the end of the text.
        /// </summary>
        private void rtbCaption_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (rtbCaption.ReadOnly)
            {
                if (Selected)
                {
                    StartEditingCaption();
                    if (ModifierKeys != Keys.Control && e.KeyChar >= 32)
                    {
                        rtbCaption.SelectedText = e.KeyChar.ToString();
                    }
                }
                else
                {
                    NotifyParent(DgmControlAction.KeyPress, e);
                }
            }
            else
            {
                NotifyParent(DgmControlAction.RTBKeyPress, e);
            }
        }

        private void rtbCaption_SelectionChanged(object sender, EventArgs e)
        {
            if (!rtbCaption.ReadOnly)
            {
                NotifyParent(DgmControlAction.RTBCaretMoved, null);
            }
        }

        private void rtbCaption_DoubleClick(object sender, EventArgs e)
        {
            NotifyParent(DgmControlAction.RTBDoubleClick, null);
        }

        /// <summary>
        /// Tells the parent this node was the last one focused.
        /// </summary>
        private void rtbCaption_Enter(object sender, EventArgs e)
        {
            // allow "Add Children" to know that this was the node that the mouse was last over or clicked on.
            NotifyParent(DgmControlAction.ChildEntered, null);
        }
    }
}
