/*
 * Shows a diagram note: a rich text box under a caption strip with a close button, which the user
 * can drag to move or resize by its 6-pixel edge band. Mouse down picks a move or one or more
 * edges to resize, mouse move applies the drag to Bounds (or sets the edge cursor when no drag is
 * active), and mouse up ends the drag. The caption and panel handlers shift their coordinates into
 * the control's space so that the same three routines serve them. Key, focus, caret and
 * double-click events from the text box go to the parent whenever it implements IDiagramControl.
 * The linked ConceptNote gets the RTF on commit and on close, and the size on every resize.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;

namespace BrainStormer
{
    /// <summary>
    /// Raised by CloseNote as its last step, after the note has removed itself from its parent.
    /// </summary>
    public delegate void NoteBeingClosed();
    /// <summary>
    /// Raised on mouse down on the note or its text box, and on text-box keys the parent doesn't
    /// ignore.
    /// </summary>
    public delegate void NoteStillActive();

    public partial class dgmNote : UserControl
    {
        /// <summary>
        /// Model behind the note, which receives the RTF, the open flag and the size. It may be
        /// null, and every write to it is then skipped.
        /// </summary>
        private ConceptNote _CNote;
        public event NoteBeingClosed noteBeingClosedEvent;
        public event NoteStillActive noteStillActiveEvent;
        /// <summary>
        /// Moving and the four Resize flags are set only in SizeOrMoveMouseDown and cleared only in
        /// EndMoveOrSizeMouseUp. Moving is set only when no edge flag is.
        /// </summary>
        private bool Moving;
        /// <summary>
        /// Press point in control coordinates; each move shifts Bounds by the pointer's offset from
        /// it, so the grabbed spot stays under the pointer.
        /// </summary>
        private Point MovePoint;
        /// <summary>
        /// Union of the parent's bounds and the diagram bounds taken at mouse down. During a move
        /// it decides whether the note is kept inside the diagram.
        /// </summary>
        private Rectangle oldDgmBounds;
        private bool ResizeTop;
        private bool ResizeBottom;
        private bool ResizeLeft;
        private bool ResizeRight;
        /// <summary>
        /// Cursor restored when a drag ends, when the pointer enters the close button and when it
        /// leaves the text box.
        /// </summary>
        private Cursor oldCursor = Cursors.Default;
        /// <summary>
        /// StartPosHighlight through EndPosHighlight (inclusive) is the word coloured by
        /// HighlightNextWord; an EndPosHighlight of -1 means nothing is coloured.
        /// </summary>
        private int StartPosHighlight;
        private int EndPosHighlight = -1;
        /// <summary>
        /// Band width in pixels along each edge where a press starts a resize instead of a move.
        /// </summary>
        private const int SizeableEdgeWidth = 6;
        private Color _TextHighlightColor = Color.Red;
        /// <summary>
        /// Alpha given to the background colours while the parent item is unselected; a selected
        /// item gets 255.
        /// </summary>
        private const int UnselectedAlpha = 50;
        /// <summary>
        /// Parent cast to IDiagramControl, or null when the parent is something else. It is
        /// refreshed on each parent change.
        /// </summary>
        private IDiagramControl _Parent;

        public dgmNote()
        {
            InitializeComponent();
            this.ParentChanged += new EventHandler(dgmNote_ParentChanged);
            // Keeps the text box from formatting URLs as links on its own.
            rtb.DetectUrls = false;
        }

        private void dgmNote_ParentChanged(object sender, EventArgs e)
        {
            _Parent = this.Parent as IDiagramControl;
        }

        public string RtfText
        {
            get { return rtb.Rtf ; }
            set 
            {
                // Highlight colouring is stripped from the incoming RTF before loading. All
                // indents and the right margin are then reset over the whole text, and the caret
                // returns to the start.
                rtb.Rtf = CMUtil.ClearRTFHighlights(value); 
                rtb.SelectAll();
                rtb.SelectionIndent = 0;
                rtb.SelectionHangingIndent = 0;
                rtb.SelectionRightIndent = 0;
                rtb.RightMargin = 0;
                rtb.Select(0, 0);
            }
        }

        public override string Text
        {
            get { return rtb.Text; }
            set 
            {
                // A null or empty value is ignored while the box holds text, so existing text
                // can't be cleared here. An empty box accepts any value.
                if (rtb.TextLength > 0)
                {
                    if (value == null || value.Length == 0)
                    {
                        return;
                    }
                }
                rtb.Text = value; 
            }
        }

        public string Caption
        {
            get { return lblCaption.Text; }
            set { lblCaption.Text = value; }
        }

        public bool TextSelected
        {
            get { return rtb.SelectionLength > 0; }
        }

        public ConceptNote CNote
        {
            get { return _CNote; }
            set { _CNote = value; }
        }

        public RichTextBox RTB
        {
            get { return rtb; }
        }

        /// <summary>
        /// The parent is notified first, then the RTF is saved and the note marked closed, then the
        /// control removes itself and finally raises noteBeingClosedEvent.
        /// </summary>
        public void CloseNote()
        {
            NotifyParent(DgmControlAction.LosingSelection, null);
            if (CNote != null)
            {
                CNote.RTFText = rtb.Rtf;
                CNote.IsOpen = false;
            }
            // Removing the control fires ParentChanged, which sets _Parent to null, so
            // NotifyParent has to run before this line.
            this.Parent.Controls.Remove(this);
            noteBeingClosedEvent();
        }

        private void NotifyParent(DgmControlAction dca, object details)
        {
            if (_Parent != null)
            {
                _Parent.DiagramChildAction(this, dca, details);
            }
        }

        public Color TextColor
        {
            get { return rtb.ForeColor; }
            set 
            {
                // The box is repainted only when the colour actually changes.
                if (value != rtb.ForeColor)
                {
                    rtb.ForeColor = value;
                    rtb.Invalidate();
                }
            }
        }

        public Color TextHighlightColor
        {
            get { return _TextHighlightColor; }
            set { _TextHighlightColor = value; }
        }

        public Font TextFont
        {
            get { return rtb.Font; }
            set 
            {
                if (value != rtb.Font)
                {
                    // The selection and caret are saved, and the whole text is selected with
                    // HideSelection on while Font is set. The user's selection and the
                    // HideSelection setting are then put back.
                    bool hs = rtb.HideSelection;
                    rtb.HideSelection = true;
                    int st = rtb.SelectionStart;
                    int sl = rtb.SelectionLength;
                    rtb.SelectionStart = 0;
                    rtb.SelectionLength = rtb.TextLength;
                    rtb.Font = value;                    
                    rtb.SelectionStart = st;
                    rtb.SelectionLength = sl;
                    rtb.HideSelection = hs;
                }
            }
        }

        public Font SelectionFont
        {
            get { return rtb.SelectionFont; }
            set { rtb.SelectionFont = value; }
        }

        /// <summary>
        /// Fades the note when its diagram item isn't selected. For example, false sets alpha 50 on
        /// the control, caption, button and panel backgrounds while keeping their RGB. Nothing
        /// changes when the control's alpha already matches.
        /// </summary>
        public void ParentSelected(bool selected)
        {
            int alpha; 
            if (selected)
            {
                alpha = 255;
            }
            else
            {
                alpha = UnselectedAlpha;
            }
            if (this.BackColor.A != alpha)
            {
                this.BackColor = Color.FromArgb(alpha, this.BackColor);
                lblCaption.BackColor = Color.FromArgb(alpha, lblCaption.BackColor);
                btnClose.BackColor = Color.FromArgb(alpha, btnClose.BackColor);
                panel1.BackColor = Color.FromArgb(alpha, panel1.BackColor);                
                this.Invalidate();
            }
        }

        /// <summary>
        /// With a selection, returns it and its start. Without one, returns the text from the caret
        /// to the end. A caret at or past the end is first moved to 0, so a caret at 10 in a
        /// 10-character text yields stPos 0 and the whole text.
        /// </summary>
        public string GetTextOrSelection(out int stPos)
        {
            if (rtb.SelectionLength != 0)
            {
                stPos = rtb.SelectionStart;
                return rtb.SelectedText;
            }
            else
            {
                if (rtb.SelectionStart >= rtb.TextLength)
                {
                    rtb.SelectionStart = 0;
                }
                stPos = rtb.SelectionStart;
                return rtb.Text.Substring(stPos);
            }
        }

        /// <summary>
        /// Returns the selection if there is one. Otherwise CMUtil finds the start of the word at
        /// the caret and then the next word from there, and the text from stPos through ndPos
        /// inclusive is returned. It returns an empty string when no word is found.
        /// </summary>
        public string GetCurrentWord()
        {
            string str = "";
            int wordStart;
            int stPos = 0, ndPos = 0, wPlus1Start = 0;
            if (rtb.SelectionLength != 0)
            {
                str = rtb.SelectedText;
            }
            else
            {
                wordStart = CMUtil.GetWordStart(rtb.Text, rtb.SelectionStart);
                if (CMUtil.GetNextWord(rtb.Text, wordStart, out stPos, out ndPos, out wPlus1Start))
                {
                    str = rtb.Text.Substring(stPos, ndPos - stPos + 1);
                }
            }            
            return str;
        }

        /// <summary>
        /// Clears the previous highlight first. The search for the next word starts one position
        /// before lastWordPos (or at 0), and a word that is found is coloured and returned. A
        /// lastWordPos of -1, or no word found, returns an empty string.
        /// </summary>
        public string HighlightNextWord(int lastWordPos)
        {
            ClearCurrentHighlight();
            int wordStart, wPlus1Start = 0;
            if (lastWordPos != -1)
            {
                wordStart = lastWordPos;
                if (wordStart > 0)
                {
                    wordStart -= 1;
                }
                if (CMUtil.GetNextWord(rtb.Text, wordStart, out StartPosHighlight, out EndPosHighlight, out wPlus1Start))
                {
                    ChangeHighlight(true, StartPosHighlight, EndPosHighlight);
                    return rtb.Text.Substring(StartPosHighlight, EndPosHighlight - StartPosHighlight + 1); 
                }
            }
            return "";
        }

        public void Paste()
        {        
            rtb.Paste();
        }

        public void Copy()
        {
            rtb.Copy();
        }

        public void Cut()
        {
            rtb.Cut();
        }

        /// <summary>
        /// Returns whether an undo was performed.
        /// </summary>
        public bool RTBUndo()
        {
            if (rtb.CanUndo)
            {
                rtb.Undo();
                return true;
            }
            return false;
        }

        /// <summary>
        /// Copies the current RTF into the model; apart from CloseNote, this is the only place in
        /// this control that writes it.
        /// </summary>
        public void CommitRTBChange()
        {
            if (_CNote != null)
            {
                _CNote.RTFText = rtb.Rtf;
            }
        }

        /// <summary>
        /// Restores the foreground colour over the coloured word and marks that no highlight is
        /// present.
        /// </summary>
        private void ClearCurrentHighlight()
        {
            if (EndPosHighlight != -1)
            {
                ChangeHighlight(false, StartPosHighlight, EndPosHighlight);
                EndPosHighlight = -1;
            }
        }

        /// <summary>
        /// Colours stPos through ndPos inclusive by selecting that range for a moment, so 4..7
        /// selects 4 characters. The user's caret and selection are restored afterwards.
        /// </summary>
        private void ChangeHighlight(bool Highlight, int stPos, int ndPos)
        {
            int ss = rtb.SelectionStart;
            int sl = rtb.SelectionLength;
            rtb.SelectionStart = stPos;
            rtb.SelectionLength = ndPos - stPos + 1;
            if (Highlight)
            {
                rtb.SelectionColor = _TextHighlightColor;
            }
            else
            {
                rtb.SelectionColor = rtb.ForeColor;
            }
            rtb.SelectionStart = ss;
            rtb.SelectionLength = sl;
        }

        /// <summary>
        /// Keeps the model's size in step with the control after every resize, drags included.
        /// </summary>
        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            if (_CNote != null)
            {
                _CNote.Height = this.Bounds.Height;
                _CNote.Width = this.Bounds.Width;
            }
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
 	        base.OnMouseDown(e);
            SizeOrMoveMouseDown(e);
        }

        /// <summary>
        /// The text box shares the control's context menu, so a right-click on the text shows the
        /// same menu.
        /// </summary>
        protected override void OnContextMenuStripChanged(EventArgs e)
        {
            base.OnContextMenuStripChanged(e);
            rtb.ContextMenuStrip = this.ContextMenuStrip;
        }

        /// <summary>
        /// Brings the note forward and sets a flag for each edge the press falls within 6 px of, so
        /// a corner sets two. For example, (3,174) on a 148x177 note sets Left and Bottom, since
        /// 174 &gt;= 171. A press on no edge starts a move from that point.
        /// </summary>
        private void SizeOrMoveMouseDown(MouseEventArgs e)
        {
            if (noteStillActiveEvent != null)
            {
                noteStillActiveEvent();
            }
            this.BringToFront();
            if (e.X <= SizeableEdgeWidth)
            {
                ResizeLeft = true;
            }
            if (e.X >= (this.Width - SizeableEdgeWidth))
            {
                ResizeRight = true;
            }
            if (e.Y <= SizeableEdgeWidth)
            {
                ResizeTop = true;
            }
            if (e.Y >= (this.Height - SizeableEdgeWidth))
            {
                ResizeBottom = true;
            }

            if (!ResizeLeft && !ResizeRight && !ResizeTop && !ResizeBottom)
            {
                Moving = true;
                MovePoint = new Point(e.X, e.Y);
            }
            if (_Parent != null)
            {                
                oldDgmBounds = Rectangle.Union(this.Parent.Bounds, _Parent.GetDgmBounds());
            }
        }

        protected override void OnMouseMove(MouseEventArgs e)
        {
            base.OnMouseMove(e);
            SizeMoveOrChangeMouseMove(e);
        }

        /// <summary>
        /// Works out the new bounds for the current drag and assigns them only when they differ.
        /// When no drag is active, it chooses the cursor for the edge or corner under the pointer
        /// instead.
        /// </summary>
        private void SizeMoveOrChangeMouseMove(MouseEventArgs e)
        {
            Rectangle newBounds = this.Bounds;
            if (Moving)
            {
                // For example, with a grab at (30,10) and the pointer now at (35,8), the note
                // moves by (5,-2).
                newBounds.X += e.X - MovePoint.X;
                newBounds.Y += e.Y - MovePoint.Y;

                Rectangle dgmBounds = _Parent.GetDgmBounds();
                // A vertical step that would leave the diagram bounds is cancelled only when the
                // diagram is now at least the note's height taller than the union taken at mouse
                // down. With an old height of 400 and a note of 177, that needs 577 or more;
                // otherwise the note moves freely. The width check below works the same way.
                if (dgmBounds.Height >= (oldDgmBounds.Height + Height))
                {                    
                    if (newBounds.Bottom > dgmBounds.Bottom || newBounds.Top < dgmBounds.Top)
                    {
                        newBounds.Y = this.Bounds.Y;
                    }
                }
                if (dgmBounds.Width >= (oldDgmBounds.Width + Width))
                {                    
                    if (newBounds.Right > dgmBounds.Right || newBounds.Left < dgmBounds.Left)
                    {
                        newBounds.X = this.Bounds.X;
                    }
                }
            }
            else
            {
                // Coordinates are relative to the control, so a pointer above the top gives a
                // negative e.Y that raises the top edge while the bottom stays fixed. For example,
                // Y 100, bottom 277 and e.Y -20 give Y 80 and height 197. Bottom and right drags
                // take the pointer offset directly as the new size.
                if (ResizeTop)
                {
                    newBounds.Y += e.Y; //e.Y will probably be negative
                    newBounds.Height = this.Bottom - newBounds.Y;
                }
                if (ResizeBottom)
                {
                    newBounds.Height = e.Y;
                }
                if (ResizeLeft)
                {
                    newBounds.X += e.X; //e.X will probably be negative
                    newBounds.Width = this.Right - newBounds.X;
                }
                if (ResizeRight)
                {
                    newBounds.Width = e.X;
                }

                // Width and height never drop below 12 px. For a top or left drag the size is
                // clamped but the position isn't, so the bottom or right edge shifts in that case.
                int minSize = 12;
                if (newBounds.Width < minSize)
                {
                    newBounds.Width = minSize;
                }
                if (newBounds.Height < minSize)
                {
                    newBounds.Height = minSize;
                }
            }

            if (newBounds != this.Bounds)
            {
                this.Bounds = newBounds;                
            }

            // oldCursor takes the cursor shown before this move. Top-left and bottom-right corners
            // get the NW-SE cursor, top-right and bottom-left the NE-SW one, and plain edges get
            // WE or NS.
            if (!Moving & !ResizeTop & !ResizeBottom & !ResizeLeft & !ResizeRight)
            {
                oldCursor = this.Cursor;
                if (e.X <= SizeableEdgeWidth)
                {
                    if (e.Y <= SizeableEdgeWidth)
                    {
                        this.Cursor = Cursors.SizeNWSE;
                    }
                    else if (e.Y >= (this.Height - SizeableEdgeWidth))
                    {
                        this.Cursor = Cursors.SizeNESW;
                    }
                    else
                    {
                        this.Cursor = Cursors.SizeWE;
                    }
                }
                else if (e.X >= (this.Width - SizeableEdgeWidth))
                {
                    if (e.Y <= SizeableEdgeWidth)
                    {
                        this.Cursor = Cursors.SizeNESW;
                    }
                    else if (e.Y >= (this.Height - SizeableEdgeWidth))
                    {
                        this.Cursor = Cursors.SizeNWSE;
                    }
                    else
                    {
                        this.Cursor = Cursors.SizeWE;
                    }
                }
                else if (e.Y <= SizeableEdgeWidth)
                {
                    this.Cursor = Cursors.SizeNS;
                }
                else if (e.Y >= (this.Height - SizeableEdgeWidth))
                {
                    this.Cursor = Cursors.SizeNS;
                }
                else
                {
                    this.Cursor = Cursors.Default;
                }
            }
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            EndMoveOrSizeMouseUp();
        }

        /// <summary>
        /// Ends any move or resize; mouse up on the control, the panel and the caption all call it.
        /// </summary>
        private void EndMoveOrSizeMouseUp()
        {
            Moving = false;
            ResizeLeft = false;
            ResizeRight = false;
            ResizeTop = false;
            ResizeBottom = false;
            this.Cursor = oldCursor;
        }

        private void lblCaption_MouseMove(object sender, MouseEventArgs e)
        {
            // Label coordinates become control coordinates by adding the label's Left and Top.
            // This works because panel1 sits at (0,0), so label point (5,3) becomes (25,3).
            MouseEventArgs newEv = new MouseEventArgs(e.Button, e.Clicks, e.X + lblCaption.Left,
                e.Y + lblCaption.Top, e.Delta);
            SizeMoveOrChangeMouseMove(newEv);
        }

        private void panel1_MouseMove(object sender, MouseEventArgs e)
        {
            MouseEventArgs newEv = new MouseEventArgs(e.Button, e.Clicks, e.X + panel1.Left,
                e.Y + panel1.Top, e.Delta);
            SizeMoveOrChangeMouseMove(newEv);
        }

        private void btnClose_MouseEnter(object sender, EventArgs e)
        {
            this.Cursor = oldCursor;
        }

        private void rtb_MouseLeave(object sender, EventArgs e)
        {
            this.Cursor = oldCursor;
        }

        private void lblCaption_MouseDown(object sender, MouseEventArgs e)
        {
            MouseEventArgs newEv = new MouseEventArgs(e.Button, e.Clicks, e.X + lblCaption.Left,
                e.Y + lblCaption.Top, e.Delta);
            SizeOrMoveMouseDown(newEv);
        }

        private void panel1_MouseDown(object sender, MouseEventArgs e)
        {
            MouseEventArgs newEv = new MouseEventArgs(e.Button, e.Clicks, e.X + panel1.Left,
                e.Y + panel1.Top, e.Delta);
            SizeOrMoveMouseDown(newEv);        
        }

        private void panel1_MouseUp(object sender, MouseEventArgs e)
        {
            EndMoveOrSizeMouseUp();
        }

        private void lblCaption_MouseUp(object sender, MouseEventArgs e)
        {
            EndMoveOrSizeMouseUp();
        }

        private void btnClose_Click(object sender, EventArgs e)
        {
            CloseNote();
        }

        private void rtb_KeyDown(object sender, KeyEventArgs e)
        {
            if (_Parent != null)
            {
                _Parent.DiagramChildAction(this, DgmControlAction.RTBKeyDown, e);
                if (_Parent.SelectionCount() == 0)
                {
                    //Subordinate control was first to receive key, but since
                    //there's no selection we'll ignore key
                    _Parent.DiagramChildAction(this, DgmControlAction.IgnoreKeyDown, e);
                    return;
                }
            }
            if (noteStillActiveEvent != null)
            {
                noteStillActiveEvent();
            }
            if ((e.Modifiers & Keys.Control) != 0)
            {
                //Ctrl B, U, I
                if ((e.KeyCode == Keys.B || e.KeyCode == Keys.I || e.KeyCode == Keys.U))
                {
                    // RichTextBox returns a null SelectionFont when the selection mixes fonts. The
                    // shortcut is then swallowed and nothing changes.
                    Font sel = rtb.SelectionFont;
                    if (sel == null)
                    {
                        e.SuppressKeyPress = true;
                        e.Handled = true;
                        return;
                    }
                    FontStyle fs = FontStyle.Regular;
                    if (e.KeyCode == Keys.B)
                    {
                        if (sel.Bold)
                        {
                            // Turning a style off keeps only the other two bits, so Bold|Underline
                            // becomes Underline and Strikeout is dropped. Turning a style on ORs
                            // it in and keeps every bit.
                            fs = sel.Style & (FontStyle.Italic | FontStyle.Underline);
                        }
                        else
                        {
                            fs = sel.Style | FontStyle.Bold;
                        }
                    }
                    else if (e.KeyCode == Keys.I)
                    {
                        if (sel.Italic)
                        {
                            fs = sel.Style & (FontStyle.Bold | FontStyle.Underline);
                        }
                        else
                        {
                            fs = sel.Style | FontStyle.Italic;
                        }
                    }
                    else
                    {
                        if (sel.Underline)
                        {
                            fs = sel.Style & (FontStyle.Bold | FontStyle.Italic);
                        }
                        else
                        {
                            fs = sel.Style | FontStyle.Underline;
                        }
                    }
                    Font newSel = new Font(sel, fs);
                    rtb.SelectionFont = newSel;
                    e.SuppressKeyPress = true;
                    e.Handled = true;
                }
                //Ctrl T (Esc handled below)
                else if (e.KeyCode == Keys.T)
                {
                    e.SuppressKeyPress = true;
                    e.Handled = true;
                    CloseNote();
                }
                //Ctrl A
                else if (e.KeyCode == Keys.A)
                {
                    e.SuppressKeyPress = true;
                    e.Handled = true;
                    rtb.SelectAll();
                }
            }
            // Esc closes the note whatever modifiers are held.
            if (e.KeyCode == Keys.Escape)
            {
                e.SuppressKeyPress = true;
                e.Handled = true;
                CloseNote();
            }
        }

        private void rtb_MouseDown(object sender, MouseEventArgs e)
        {
            if (noteStillActiveEvent != null)
            {
                noteStillActiveEvent();
            }
        }

        /// <summary>
        /// Key presses also go to the parent first. When the parent has no selection, the character
        /// is marked handled so it isn't typed.
        /// </summary>
        private void rtb_KeyPress(object sender, KeyPressEventArgs e)
        {
            if (_Parent != null)
            {
                _Parent.DiagramChildAction(this, DgmControlAction.RTBKeyPress, e);
                if (_Parent.SelectionCount() == 0)
                {
                    _Parent.DiagramChildAction(this, DgmControlAction.IgnoreKeyPress, e);
                    e.Handled = true;
                }
            }
        }

        private void rtb_Enter(object sender, EventArgs e)
        {
            if (_Parent != null)
            {
                // Entering the box reports the entry and then a caret move, the same action that
                // each selection change reports.
                _Parent.DiagramChildAction(this, DgmControlAction.ChildEntered, null);
                _Parent.DiagramChildAction(this, DgmControlAction.RTBCaretMoved, null);
            }
        }

        private void rtb_Leave(object sender, EventArgs e)
        {
            if (_Parent != null)
            {
                _Parent.DiagramChildAction(this, DgmControlAction.RTBLeft, null);
            }
        }

        private void rtb_SelectionChanged(object sender, EventArgs e)
        {
            if (_Parent != null)
            {                
                _Parent.DiagramChildAction(this, DgmControlAction.RTBCaretMoved, null);
            }
        }

        private void rtb_MouseDoubleClick(object sender, MouseEventArgs e)
        {
            if (_Parent != null)
            {
                _Parent.DiagramChildAction(this, DgmControlAction.RTBDoubleClick, null);
            }
        }
    }
}
