using System;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;
using System.Runtime.InteropServices;

namespace BrainStormer {
    public class dgmLink : Control {
        /// <summary>
        /// GetLinkPoints dereferences _dnP unconditionally, so the parent node must be set. _dnC
        /// may be null; the link then ends at _MousePoint and can never stay selected.
        /// </summary>
        private dgmNode _dnP;
        private dgmNode _dnC;

        /// <summary>
        /// A tree link is drawn solid black; any other link is drawn red and dashed.
        /// </summary>
        private bool _bTreeLink;

        /// <summary>
        /// These sizes also pad the control's bounds in CalculateBounds, so the arrowhead is not
        /// clipped.
        /// </summary>
        private const int penWidth = 1;
        private const int arrowWidth = 6;
        private const int arrowHeight = 8;

        /// <summary>
        /// Cached on every ParentChanged. It is null when the parent is not an IDiagramControl, and
        /// then every notification is dropped.
        /// </summary>
        private IDiagramControl _Parent;

        private bool _Selected;
        private const int GripRectWidth = 6;
        /// <summary>
        /// The grips are in client coordinates and are recomputed only in OnPaint while the link is
        /// selected. Mouse hit tests therefore use the positions from the last paint.
        /// </summary>
        private Rectangle parentGripRect;
        private Rectangle childGripRect;

        /// <summary>
        /// _Moving is set when a grip press starts a drag, _MoveOccurred once the mouse has passed
        /// the move threshold, and _MovingChild names the dragged end.
        /// </summary>
        private bool _Moving;
        private bool _MoveOccurred;
        private bool _MovingChild;
        /// <summary>
        /// _MovePoint is the last drag position in client coordinates. _MousePoint is used
        /// unshifted against the nodes' link points, so it lives in their coordinate space.
        /// </summary>
        private Point _MovePoint;
        private Point _MousePoint;
        
        /// <summary>
        /// Only wires the event handlers; no nodes, paint styles or bounds are set here.
        /// </summary>
        public dgmLink() {
            InitializeComponent();
        }

        public dgmLink(dgmNode dnP, dgmNode dnC, bool bTreeLink) {
            InitializeComponent();
            
            // With these styles both the background and the line are painted by this control's own
            // overrides during WM_PAINT.
            this.SetStyle(ControlStyles.UserPaint | ControlStyles.AllPaintingInWmPaint, true);

            _dnP = dnP;
            _dnC = dnC;
            _bTreeLink = bTreeLink;

            // The transparent back color alone does not show what lies beneath; OnPaintBackground
            // composites that.
            this.SetStyle(ControlStyles.SupportsTransparentBackColor, true);
            this.BackColor = Color.Transparent;

            // A link without a child gets its bounds once HandleProtoMouseMove supplies a mouse
            // point.
            if (dnC != null) {
                CalculateBounds();
            }

            this.ParentChanged += new EventHandler(dgmLink_ParentChanged);
        }

        void dgmLink_ParentChanged(object sender, EventArgs e) {
            _Parent = this.Parent as IDiagramControl;
        }

        public dgmNode ChildNode {
            get {
                return _dnC;
            }
        }

        public dgmNode ParentNode {
            get {
                return _dnP;
            }
        }

        public bool TreeLink {
            get {
                return _bTreeLink;
            }
            // Repaints the covered container area only on an actual change, so the line style
            // updates.
            set {
                if (_bTreeLink != value) {
                    _bTreeLink = value;
                    if (this.Parent != null)
                        this.Parent.Invalidate(this.Bounds);
                }
            }
        }

        public bool Selected {
            get {
                return _Selected;
            }
            // Selecting takes focus so that KeyDown can receive Delete. Every change repaints the
            // link and raises SelectionChanged.
            set {
                if (_Selected != value) {
                    _Selected = value;
                    if (_Selected) {
                        this.Focus();
                    }
                    if (this.Parent != null) {
                        this.Parent.Invalidate(this.Bounds);
                    }
                    NotifyParent(DgmControlAction.SelectionChanged, null);
                }
            }
        }

        /// <summary>
        /// The old bounds are invalidated before resizing and the new ones after, so both the
        /// vacated and the newly covered areas repaint. Example: parent point (100,50) and child
        /// point (40,80) normalize to (40,50)-(100,80). Padded by 7, that gives (33,43)-(107,87),
        /// so the size is 74x44.
        /// </summary>
        public void CalculateBounds() {

            if (this.Parent != null) {
                this.Parent.Invalidate(this.Bounds);
            }

            Point ParentPoint, ChildPoint;
            GetLinkPoints(out ParentPoint, out ChildPoint);

            Point NewLoc = new Point(ParentPoint.X, ParentPoint.Y);
            Point Opp = new Point(ChildPoint.X, ChildPoint.Y);
            int swaptemp;
            // The swaps make NewLoc the top-left corner and Opp the bottom-right corner.
            if (NewLoc.X > Opp.X) { swaptemp = NewLoc.X; NewLoc.X = Opp.X; Opp.X = swaptemp; }
            if (NewLoc.Y > Opp.Y) { swaptemp = NewLoc.Y; NewLoc.Y = Opp.Y; Opp.Y = swaptemp; }

            // Add the size of the arrow head and pen width for links
            const int bigfudge = arrowWidth + penWidth;
            NewLoc.X -= bigfudge;
            // Clamping keeps the location non-negative; the far corner is not moved, so the size
            // shrinks by the clamped amount.
            if (NewLoc.X < 0) NewLoc.X = 0;
            NewLoc.Y -= bigfudge;
            if (NewLoc.Y < 0) NewLoc.Y = 0;

            Opp.X += bigfudge;
            Opp.Y += bigfudge;

            Size NewSize = new Size(Opp.X - NewLoc.X, Opp.Y - NewLoc.Y);

            SetBounds(NewLoc.X, NewLoc.Y, NewSize.Width, NewSize.Height);

            if (this.Parent != null) {
                this.Parent.Invalidate(this.Bounds);
            } else {
                this.Invalidate();
            }
        }

        /// <summary>
        /// Paints the link onto a Graphics whose origin is the container's. Translating by Left,Top
        /// places OnPaint's client-relative drawing correctly, and the saved state leaves the
        /// caller's transform unchanged.
        /// </summary>
        public void PrintLink(PaintEventArgs pe) {
            GraphicsState gs = pe.Graphics.Save();
            pe.Graphics.TranslateTransform(Left, Top);
            OnPaint(pe);
            pe.Graphics.Restore(gs);
        }
        protected override void OnPaint(PaintEventArgs pe) {
            Point ParentPoint;
            Point ChildPoint;

            GetLinkPoints(out ParentPoint, out ChildPoint);
            // Link points come in container coordinates; painting needs client coordinates.
            ParentPoint.Offset(-this.Left, -this.Top);
            ChildPoint.Offset(-this.Left, -this.Top);

            Pen pen = new Pen(Color.Black, penWidth);
            if (!_bTreeLink) {
                pen.DashStyle = DashStyle.Dash;
                pen.Color = Color.Red;
            }

            // The line runs parent to child, so the arrowhead sits at the child end.
            pen.EndCap = LineCap.Custom;
            pen.CustomEndCap = new AdjustableArrowCap(arrowWidth, arrowHeight);

            Graphics g = pe.Graphics;
            SmoothingMode saveSmoothing = g.SmoothingMode;
            g.SmoothingMode = SmoothingMode.AntiAlias;
            g.DrawLine(pen, ParentPoint, ChildPoint);
            g.SmoothingMode = saveSmoothing;

            // The grips are computed from the same client-space points as the line, keeping them
            // aligned with the drawing.
            if (_Selected) {
                MakeGripRects(ParentPoint, ChildPoint);

                ControlPaint.DrawGrabHandle(g, parentGripRect, true, true);
                ControlPaint.DrawGrabHandle(g, childGripRect, true, true);
            }

            base.OnPaint(pe);
        }

        /// <summary>
        /// Each 6 px handle is placed 10 px inward from its end along the major axis, and its other
        /// coordinate follows the line's slope through the child point. Example: parent (0,0),
        /// child (100,20) gives dx=-100 and slope 0.2. The parent grip lands at X=10,
        /// Y=20+(10-100)*0.2=2; the child grip lands at X=84, Y=20+(int)(-3.2)=17.
        /// </summary>
        private void MakeGripRects(Point parentPoint, Point childPoint) {
            parentGripRect.Width = parentGripRect.Height = GripRectWidth;
            childGripRect.Width = childGripRect.Height = GripRectWidth;

            int dx = (parentPoint.X - childPoint.X);
            bool DeltaXIsNegative = (dx < 0);
            int dy = (parentPoint.Y - childPoint.Y);
            bool DeltaYIsNegative = (dy < 0);

            bool deltaIsMoreX = (Math.Abs(dx) > Math.Abs(dy));

            const int GripRectHorizSpacing = 10;

            // For a zero-length link both handles sit on the single point, and neither slope
            // division is reached.
            if (dx == 0 && dy == 0) {
                parentGripRect.X = childGripRect.X = parentPoint.X;
                parentGripRect.Y = childGripRect.Y = parentPoint.Y;
                return;
            }

            // When |dx| equals |dy| the Y branch is taken; dy is non-zero there, so its division
            // is defined.
            if (deltaIsMoreX) {
                if (DeltaXIsNegative) {
                    parentGripRect.X = parentPoint.X + GripRectHorizSpacing;
                    childGripRect.X = childPoint.X - GripRectHorizSpacing - GripRectWidth;
                } else {
                    parentGripRect.X = parentPoint.X - GripRectHorizSpacing - GripRectWidth;
                    childGripRect.X = childPoint.X + GripRectHorizSpacing;
                }
                float slope = (float)dy / (float)dx;
                parentGripRect.Y = childPoint.Y + (int)((parentGripRect.X - childPoint.X) * slope);
                childGripRect.Y = childPoint.Y + (int)((childGripRect.X - childPoint.X) * slope);
            } else {
                if (DeltaYIsNegative) {
                    parentGripRect.Y = parentPoint.Y + GripRectHorizSpacing;
                    childGripRect.Y = childPoint.Y - GripRectHorizSpacing - GripRectWidth;
                } else {
                    parentGripRect.Y = parentPoint.Y - GripRectHorizSpacing - GripRectWidth;
                    childGripRect.Y = childPoint.Y + GripRectHorizSpacing;
                }
                float slope = (float)dx / (float)dy;
                parentGripRect.X = childPoint.X + (int)((parentGripRect.Y - childPoint.Y) * slope);
                childGripRect.X = childPoint.X + (int)((childGripRect.Y - childPoint.Y) * slope);
            }
        }

        /// <summary>
        /// Builds an off-screen image of everything beneath the link, then draws it as this
        /// control's background.
        /// </summary>
        protected override void OnPaintBackground(PaintEventArgs e) {

            base.OnPaintBackground(e);

            // A Bitmap cannot be created with a zero or negative size.
            if (this.Width <= 0 || this.Height <= 0) {
                return;
            }

            Bitmap bmap = new Bitmap(Width, Height);
            Graphics gr = Graphics.FromImage(bmap);

            Rectangle r = new Rectangle(0, 0, Width, Height);

            // paint the parent's background
            if (Parent != null) {
                POINT[] pta = new POINT[1];
                pta[0].X = 0;
                pta[0].Y = 0;
                // Maps this control's client origin into the container's client coordinates to get
                // the offset between the two.
                MapWindowPoints(Handle, Parent.Handle, ref pta[0], 1);

                // The clip rectangle is expressed in container coordinates, while the transform
                // shifts the container's drawing back onto this control's origin.
                r.Offset(pta[0].X, pta[0].Y);
                PaintEventArgs pea = new PaintEventArgs(gr, r);
                GraphicsState gs = gr.Save();
                try {
                    gr.TranslateTransform(-pta[0].X, -pta[0].Y);
                    InvokePaint(Parent, pea);
                }
                finally {
                    gr.Restore(gs);
                }
                // Restores r to client coordinates before the sibling pass reuses it.
                r.Offset(-pta[0].X, -pta[0].Y);
            } else {
                gr.FillRectangle(SystemBrushes.Control, r);
            }

            // Without a parent, the new collection owned by this control is empty, so the loop
            // draws nothing.
            Control.ControlCollection controls = this.Parent != null ? this.Parent.Controls : new Control.ControlCollection(this);
            // Controls with a higher index are behind this one in z-order. Walking from the last
            // index up to this control paints them back to front.
            for (int i = controls.Count - 1; i >= 0; --i) {
                Control ctl = controls[i];

                if (ctl == this)
                    break;

                // check if the control's bounds intersect with this control's bounds
                if (this.Bounds.IntersectsWith(ctl.Bounds)) {

                    Point offset = new Point();
                    // This is this control's position relative to the sibling's origin; the
                    // sibling paints as if at its own origin.
                    offset.X = this.Bounds.X - ctl.Bounds.X;
                    offset.Y = this.Bounds.Y - ctl.Bounds.Y;

                    r.Offset(offset.X, offset.Y);
                    PaintEventArgs pea = new PaintEventArgs(gr, r);
                    GraphicsState gs = gr.Save();
                    try {
                        gr.TranslateTransform(-offset.X, -offset.Y);
                        InvokePaint(ctl, pea);
                    }
                    finally {
                        gr.Restore(gs);
                    }
                }
            }

            // The bitmap and its Graphics exist only for this paint and are released after the
            // composite is drawn.
            e.Graphics.DrawImage(bmap, 0, 0);
            gr.Dispose();
            bmap.Dispose();
        }

        /// <summary>
        /// All 4x4 pairs of parent and child link points are compared, and the closest pair wins.
        /// Ties keep the first pair found because the comparison is strict. With no child, the
        /// parent point nearest _MousePoint is used. During a drag, the moved end is replaced by
        /// _MovePoint shifted from client to container coordinates.
        /// </summary>
        private void GetLinkPoints(out Point ParentPoint, out Point ChildPoint) {
            Point[] ParentPoints = _dnP.GetLinkPoints();

            Point[] ChildPoints;
            if (_dnC != null) {
                ChildPoints = _dnC.GetLinkPoints();
            } else {
                ChildPoints = null;
            }

            int LowestDist = Int32.MaxValue;
            int LeastParent = 0, LeastChild = 0;
            for (int i = 0; i < 4; ++i) {
                if (ChildPoints == null) {
                    int Dist = Distance(ParentPoints[i], _MousePoint);
                    if (Dist < LowestDist) {
                        LowestDist = Dist;
                        LeastParent = i;
                    }
                } else {
                    for (int j = 0; j < 4; ++j) {
                        int Dist = Distance(ParentPoints[i], ChildPoints[j]);
                        if (Dist < LowestDist) {
                            LowestDist = Dist;
                            LeastParent = i;
                            LeastChild = j;
                        }
                    }
                }
            }

            ParentPoint = ParentPoints[LeastParent];
            if (ChildPoints == null) {
                ChildPoint = _MousePoint;
            } else {
                ChildPoint = ChildPoints[LeastChild];
            }

            if (_Moving) {
                if (_MovingChild) {
                    ChildPoint = _MovePoint;
                    ChildPoint.Offset(this.Left, this.Top);
                } else {
                    ParentPoint = _MovePoint;
                    ParentPoint.Offset(this.Left, this.Top);
                }
            }
        }

        /// <summary>
        /// Euclidean distance truncated to int, e.g. (0,0)-(3,4) gives 5. Squaring in double keeps
        /// large differences from overflowing int.
        /// </summary>
        private int Distance(Point p1, Point p2) {
            double Sq1 = p1.X - p2.X; Sq1 *= Sq1;
            double Sq2 = p1.Y - p2.Y; Sq2 *= Sq2;

            return (int)Math.Sqrt(Sq1 + Sq2);
        }

        /// <summary>
        /// Hit test: the click must lie within 4 px of the line, measured along the minor axis. lineX
        /// holds the line's X at the click's Y, and lineY holds its Y at the click's X.
        /// </summary>
        private void dgmLink_MouseClick(object sender, MouseEventArgs e) {
            Point ParentPoint, ChildPoint;
            // The click is in client coordinates, so the link points are shifted to match.
            GetLinkPoints(out ParentPoint, out ChildPoint);
            ParentPoint.Offset(-this.Left, -this.Top);
            ChildPoint.Offset(-this.Left, -this.Top);

            int xd = ChildPoint.X - ParentPoint.X;
            int yd = ChildPoint.Y - ParentPoint.Y;
            // Branching on the major axis divides by the larger delta. Example: parent (0,0),
            // child (10,100), click (7,50) gives lineX=50*0.1=5, and |5-7|=2 selects the link.
            if (Math.Abs(xd) < Math.Abs(yd)) {
                int lineX = ParentPoint.X + (int)((e.Y - ParentPoint.Y) * ((float)xd / (float)yd));
                Selected = (Math.Abs(lineX - e.X) < 4);
            } else {
                int lineY = ParentPoint.Y + (int)((e.X - ParentPoint.X) * ((float)yd / (float)xd));
                Selected = (Math.Abs(lineY - e.Y) < 4);
            }

            // A link still following the mouse cannot be selected.
            if (ChildNode == null) {
                Selected = false;
            }

            // A click that misses the line is passed on in container coordinates, because the
            // link's rectangle covers whatever lies beneath it.
            if (!Selected) {
                if (_Parent != null) {
                    MouseEventArgs mea = new MouseEventArgs(e.Button, e.Clicks, e.X + this.Left, e.Y + this.Top, e.Delta);
                    NotifyParent(DgmControlAction.LinkMouseClick, mea);
                }
            }
        }

        /// <summary>
        /// Claims a press only on a grip of a selected link, so the container can ask before
        /// routing the event.
        /// </summary>
        public bool WantMouseDown(MouseEventArgs e) {
            if (_Selected) {
                if (childGripRect.Contains(e.X, e.Y)) {
                    return true;
                }
                if (parentGripRect.Contains(e.X, e.Y)) {
                    return true;
                }
            }
            return false;
        }
        /// <summary>
        /// The child grip is tested first, so where the grips overlap, as on a zero-length link,
        /// the child end is dragged.
        /// </summary>
        public void HandleMouseDown(MouseEventArgs e) {
            if (childGripRect.Contains(e.X, e.Y)) {
                _MovingChild = true;
                StartMove(e);
                return;
            } else if (parentGripRect.Contains(e.X, e.Y)) {
                _MovingChild = false;
                StartMove(e);
                return;
            }
        }

        /// <summary>
        /// A press on a grip starts a drag; anything else goes to the container, shifted by
        /// Left,Top.
        /// </summary>
        private void dgmLink_MouseDown(object sender, MouseEventArgs e) {

            if (WantMouseDown(e)) {
                HandleMouseDown(e);
                return;
            }

            if (_Parent != null) {
                MouseEventArgs mea = new MouseEventArgs(e.Button, e.Clicks, e.X + this.Left, e.Y + this.Top, e.Delta);
                NotifyParent(DgmControlAction.LinkMouseDown, mea);
            }
        }

        /// <summary>
        /// Resetting _MoveOccurred makes the first movement meet the larger threshold; _MovePoint
        /// starts at the press point.
        /// </summary>
        private void StartMove(MouseEventArgs e) {
            _Moving = true;
            _MoveOccurred = false;
            _MovePoint = new Point(e.X, e.Y);
        }

        /// <summary>
        /// While a drag is active every move is claimed, regardless of the mouse button.
        /// </summary>
        public bool WantMouseMove(MouseEventArgs e) {
            return _Moving;
        }
        /// <summary>
        /// The first accepted move needs 2 px on either axis and later ones need 1 px. Example: a
        /// press at (10,10) ignores (11,10) but accepts (12,10). Each accepted move updates
        /// _MovePoint and recalculates the bounds so the line follows.
        /// </summary>
        public void HandleMouseMove(MouseEventArgs e) {

            const int MinMouseMove = 1;
            const int MinFirstMouseMove = 2;

            int min;
            if (_MoveOccurred) {
                min = MinMouseMove;
            } else {
                min = MinFirstMouseMove;
            }

            if (Math.Abs(e.X - _MovePoint.X) >= min ||
                Math.Abs(e.Y - _MovePoint.Y) >= min) {
                _MovePoint.X = e.X;
                _MovePoint.Y = e.Y;
                _MoveOccurred = true;
                CalculateBounds();
            }
        }
        /// <summary>
        /// Stores the point unshifted and re-sizes the control around the parent point and this
        /// mouse point.
        /// </summary>
        public void HandleProtoMouseMove(MouseEventArgs e) {
            _MousePoint.X = e.X;
            _MousePoint.Y = e.Y;
            CalculateBounds();
        }

        private void dgmLink_MouseMove(object sender, MouseEventArgs e) {

            if (WantMouseMove(e)) {
                HandleMouseMove(e);
                return;
            }

            if (_Parent != null) {
                MouseEventArgs mea = new MouseEventArgs(e.Button, e.Clicks, e.X + this.Left, e.Y + this.Top, e.Delta);
                NotifyParent(DgmControlAction.LinkMouseMove, mea);
            }
        }

        /// <summary>
        /// Claims the release only when the drag actually moved past the threshold.
        /// </summary>
        public bool WantMouseUp(MouseEventArgs e) {
            return _MoveOccurred;
        }

        /// <summary>
        /// Dropping onto a node other than the current end asks the container to re-link and
        /// returns without ending the drag or recalculating the bounds. Otherwise the drag ends and
        /// the line returns to the nearest node points.
        /// </summary>
        public void HandleMouseUp(MouseEventArgs e) {
            _MoveOccurred = false;

            dgmNode dn = GetNodeAtLocation(e);
            if (dn != null) {
                if (_MovingChild) {
                    if (dn != _dnC) {
                        // changes the child node
                        NotifyParent(DgmControlAction.ChangeChild, dn);
                        return;
                    }
                } else {
                    if (dn != _dnP) {
                        // changes the parent node
                        NotifyParent(DgmControlAction.ChangeParent, dn);
                        return;
                    }
                }
            }

            _Moving = false;
            CalculateBounds();
        }

        private void dgmLink_MouseUp(object sender, MouseEventArgs e) {

            if (WantMouseUp(e)) {
                HandleMouseUp(e);
                return;
            }

            if (_Parent != null) {
                MouseEventArgs mea = new MouseEventArgs(e.Button, e.Clicks, e.X + this.Left, e.Y + this.Top, e.Delta);
                NotifyParent(DgmControlAction.LinkMouseUp, mea);
            }
        }

        /// <summary>
        /// Converts the point to container coordinates and returns the first dgmNode in Controls
        /// order whose bounds contain it, which is the topmost node. Returns null when there is no
        /// container.
        /// </summary>
        private dgmNode GetNodeAtLocation(MouseEventArgs e) {
            if (Parent == null)
                return null;

            Point p = new Point(e.X, e.Y);
            p.Offset(Left, Top);

            foreach (Control ctrl in Parent.Controls) {
                if (ctrl is dgmNode) {
                    if (ctrl.Bounds.Contains(p)) {
                        return (dgmNode)ctrl;
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// Key presses are passed on to the container unchanged.
        /// </summary>
        private void dgmLink_KeyPress(object sender, KeyPressEventArgs e) {
            NotifyParent(DgmControlAction.LinkKeyPress, e);
        }

        /// <summary>
        /// Delete on a selected link removes the child and its subtree from the parent node. Every
        /// other key goes to the container.
        /// </summary>
        private void dgmLink_KeyDown(object sender, KeyEventArgs e) {
            if (Selected && e.KeyCode == Keys.Delete) {
                NotifyParent(DgmControlAction.InterNodeLinkDeleted, null);

                Selected = false;
                // Captured before deletion because removing this link from its container raises
                // ParentChanged, which would reset _Parent.
                IDiagramControl saveParent = _Parent;
                _dnP.DeleteChildDeeply(_dnC);

                // Do this after deleting the child, because links are deleted in the child's dispose method.
                // (So DiagramChildAction(... LinkDeleted) won't happen... so we do it explicitly)
                if (saveParent != null) {
                    saveParent.DiagramChildAction(this, DgmControlAction.LinkDeleted, null);
                }

                // SuppressKeyPress keeps the matching KeyPress from also being forwarded.
                e.SuppressKeyPress = true;
                e.Handled = true;
            } else {
                NotifyParent(DgmControlAction.LinkKeyDown, e);
            }
        }

        /// <summary>
        /// Notifications are silently dropped when the container is not an IDiagramControl.
        /// </summary>
        private void NotifyParent(DgmControlAction dca, object details) {
            if (_Parent != null) {
                _Parent.DiagramChildAction(this, dca, details);
            }
        }

        protected override void Dispose(bool disposing) {
            if (disposing && components != null) {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Called by both constructors, so each instance has its handlers attached once.
        /// </summary>
        private void InitializeComponent() {
            this.SuspendLayout();
            this.MouseDown += new System.Windows.Forms.MouseEventHandler(this.dgmLink_MouseDown);
            this.MouseMove += new System.Windows.Forms.MouseEventHandler(this.dgmLink_MouseMove);
            this.MouseClick += new System.Windows.Forms.MouseEventHandler(this.dgmLink_MouseClick);
            this.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.dgmLink_KeyPress);
            this.MouseUp += new System.Windows.Forms.MouseEventHandler(this.dgmLink_MouseUp);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.dgmLink_KeyDown);
            this.ResumeLayout(false);

        }

        /// <summary>
        /// Win32 call that converts points from one window's client coordinates to another's; here
        /// it is used with a single point.
        /// </summary>
        [DllImport("user32.dll", SetLastError = true)]
        public static extern int MapWindowPoints(IntPtr hwndFrom, IntPtr hwndTo, ref POINT lpPoints,
            [MarshalAs(UnmanagedType.U4)] int cPoints);

        /// <summary>
        /// Sequential layout matches the Win32 POINT, and the implicit conversions let it mix with
        /// System.Drawing.Point.
        /// </summary>
        [StructLayout(LayoutKind.Sequential)]
        public struct POINT {
            public int X;
            public int Y;

            public POINT(int x, int y) {
                this.X = x;
                this.Y = y;
            }

            public static implicit operator Point(POINT p) {
                return new Point(p.X, p.Y);
            }

            public static implicit operator POINT(Point p) {
                return new POINT(p.X, p.Y);
            }
        }
    }

}
