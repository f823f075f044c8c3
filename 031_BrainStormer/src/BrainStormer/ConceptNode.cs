using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;

namespace BrainStormer
{
    /// <summary>
    /// A box on the map plus its parent and child links. Colours are stored both as Color and as
    /// ARGB int, and every setter keeps the two in step.
    /// </summary>
    [Serializable()]
    public class ConceptNode
    {
        NodeShape       _Shape;
        string          _Caption;
        bool            _HasPosition;
        Rectangle       _Bounds;
        Color           _EdgeColor;
        int             _EdgeColorInt;
        Color           _FillColor;
        int             _FillColorInt;
        Color           _TextColor;
        int             _TextColorInt;
        Font            _Font;
        ConceptNote     _Note;
        /// <summary>
        /// Each edge is held twice: a link here to the child and a link in the child's Parents back
        /// to this node, both with the same IsTreeLink.
        /// </summary>
        List<ConceptLink> _Children;        // each ConceptLink can be a link to a child or link to a parent.
        List<ConceptLink> _Parents;         // reference ConceptLink.IsTreeLink to determine if your parent should
                                            // be treeLink parent or not. If the node has no tree parents, that means
                                            // you are the top of a link tree.
        int             _xmlID;             // our temporary id used to save links.
        
        // these fields are filled in by the PlaceConceptMap.
        [NonSerialized()]
        int _parnum;
        [NonSerialized()]
        int _partotal;
        /// <summary>
        /// Saved, unlike the layout fields, so hidden nodes stay hidden after an undo.
        /// </summary>
        bool _visible;

        ///////////////////////
        // version 1 additions
        
        /// <summary>
        /// the number of characters at the start of a concept node to act as a label in Concept View
        /// </summary>
        [NonSerialized()]
        int _pl;

        [NonSerialized()]
        int _indent;

        /// <summary>
        /// the representation of a map node
        /// </summary>
        public ConceptNode()
            : this(NodeShape.Oval, Color.FromArgb(146, 237, 227),
            SystemColors.ActiveBorder, SystemColors.ActiveCaptionText, 180, 74,
            new Font("arial", 12))
        {
            _visible = true;

        }

        /// <summary>
        ///     This is the ConceptNode constructor used to construct an 
        /// empty node without a caption.
        /// </summary>
        public ConceptNode(NodeShape Shape, Color FillColor, Color EdgeColor,
                Color TextColor, int Width, int Height, Font font)
        {
            _Children = new List<ConceptLink>();
            _Parents  = new List<ConceptLink>();

            // Defaults to a concept with no position information.
            _HasPosition = false;

            _Shape = Shape;
            _EdgeColor = EdgeColor;
            _EdgeColorInt = _EdgeColor.ToArgb();
            _FillColor = FillColor;
            _FillColorInt = _FillColor.ToArgb();
            _TextColor = TextColor;
            _TextColorInt = _TextColor.ToArgb();

            _Bounds.Width = Width;
            _Bounds.Height = Height;
            _Font = font;
            _visible = true;

        }
        
        public NodeShape    Shape 
        {
            get
            {
                return _Shape;
            }
            set
            {
                _Shape = value;
            }
        }

        public string   Caption 
        {
            get
            {
                return _Caption;
            }
            set
            {
                _Caption = value;
            }
        }

        public bool HasPosition 
        {
            get
            {
                return _HasPosition;
            }
            set
            {
                _HasPosition = value;
            }
        }

        public int Top 
        {
            get
            {
                return _Bounds.Top;
            }
            set
            {
                _Bounds.Y = value; 
            }
        }

        public int Left 
        {
            get
            {
                return _Bounds.Left;
            }
            set
            {
                _Bounds.X = value; 
            }
        }

        public int Right
        {
            get
            {
                return _Bounds.Right;
            }
        }

        public int Bottom
        {
            get
            {
                return _Bounds.Bottom;
            }
        }

        public int Height 
        {
            get
            {
                return _Bounds.Height;
            }
            set
            {
                _Bounds.Height = value; 
            }
        }

        public int Width 
        {
            get
            {
                return _Bounds.Width;
            }
            set
            {
                _Bounds.Width = value; 
            }
        }

        public Rectangle Bounds
        {
            get
            {
                return _Bounds;
            }
            set
            {
                _Bounds = value;
            }
        }

        public Color EdgeColor
        {
            get
            {
                return _EdgeColor;
            }
            set
            {
                _EdgeColor = value;
                _EdgeColorInt = _EdgeColor.ToArgb();
            }
        }

        public int EdgeColorInt
        {
            get
            {
                return _EdgeColorInt;
            }
            set
            {
                _EdgeColorInt = value;
                _EdgeColor = Color.FromArgb(_EdgeColorInt);
            }
        }

        public Color FillColor
        {
            get
            {
                return _FillColor;
            }
            set
            {
                _FillColor = value;    
                _FillColorInt = _FillColor.ToArgb();
            }
        }

        public int FillColorInt
        {
            get
            {
                return _FillColorInt;
            }
            set
            {
                _FillColorInt = value;
                _FillColor = Color.FromArgb(_FillColorInt);
            }
        }

        public Color TextColor
        {
            get
            {
                return _TextColor;
            }
            set
            {
                _TextColor = value;
                _TextColorInt = _TextColor.ToArgb();

            }
        }

        public int TextColorInt
        {
            get
            {
                return _TextColorInt;
            }
            set
            {
                _TextColorInt = value;
                _TextColor = Color.FromArgb(_TextColorInt);
            }
        }

        public Font Font
        {
            get
            {
                return _Font;
            }
            set
            {
                _Font = value;
            }
        }

        /// <summary>
        /// The note attached to this node.  If null, no note is attached.
        /// </summary>
        public ConceptNote Note
        {
            get
            {
                return _Note;
            }
            set
            {
                _Note = value;
            }
        }

        /// <summary>
        /// These are links to children of this node.  Some may be
        /// tree links.
        /// </summary>
        public List<ConceptLink> Children
        {
            get
            {
                return _Children;
            }
            set
            {
                _Children = value;
            }
        }

        /// <summary>
        /// These are links to parents of this node.  Some may be
        /// treelinks.  If all are not treelinks then this node must
        /// be a root.
        /// </summary>
        public List<ConceptLink> Parents
        {
            get
            {
                return _Parents;
            }
            set
            {
                _Parents = value;
            }
        }

        /// <summary>
        /// This is a temporary id used to save links from xml.
        /// </summary>
        public int xmlID
        {
            get
            {
                return _xmlID;
            }

            set
            {
                _xmlID = value;
            }
        }

        public int OpticalXMid
        {
            get
            {
                // Centre offset by a 27-pixel allowance: a node at Left 0 and 180 wide gives 76.
                return Left + (Width - 27) / 2;
            }
        }
        /// <summary>
        /// Move the Concept, I think.
        /// </summary>
        /// <param name="xOffset"></param>
        /// <param name="yOffset"></param>
        public void Move(int xOffset, int yOffset)
        {
            _Bounds.Offset(xOffset, yOffset);
        }

        /// <summary>
        /// Get the sibling order  - i.e where we fall in the parent's child list.
        /// </summary>
        /// <returns></returns>
        public int SiblingOrder()
        {
            // A node with no tree parent returns 1, the same value as a first child.
            ConceptNode cnParent = GetTreeParent();
            if (cnParent == null)
                return 1;

            int retVal = 1;
            // retVal counts up from 1 for each child link passed in this loop.
            foreach (ConceptLink link in cnParent.Children)
            {
                if (link.ConnectedConceptNode == this)
                    return retVal;

                retVal++;
            }
            return -1;

        }

        /// <summary>
        /// If this ConceptNode is not a child in a tree, this function returns
        /// null.
        /// </summary>
        /// <returns></returns>
        public ConceptNode GetTreeParent()
        {
            // The first tree link is taken; LinkConcepts keeps at most one per node.
            foreach (ConceptLink link in _Parents)
            {
                if (link.IsTreeLink)
                    return link.ConnectedConceptNode;
            }

            return null;
        }

        /// <summary>
        /// Is cn a child of this node?
        /// </summary>
        /// <param name="cn"></param>
        /// <returns></returns>
        public bool IsParentOf(ConceptNode cn)
        {
            foreach(ConceptLink link in _Children)
            {
                if (link.ConnectedConceptNode == cn)
                    return true;
            }
            return false;
        }
        /// <summary>
        /// Do we have tree children - i.e the children are part of my tree.
        /// </summary>
        /// <returns></returns>
        public bool HasTreeChildren()
        {
            foreach (ConceptLink link in _Children)
            {
                if (link.IsTreeLink)
                    return true;
            }
            return false;
        }

        /// <summary>
        /// Am I a child in a tree.
        /// </summary>
        /// <returns></returns>
        public bool IsTreeChild()
        {
            foreach (ConceptLink link in _Parents)
            {
                if (link.IsTreeLink)
                    return true;
            }
            return false;
        }

        /// <summary>
        /// Add a child that I link to.  This sets up links both ways.
        /// </summary>
        /// <param name="Child"></param>
        /// <param name="treeLink"></param>
        public void AddChild(ConceptNode Child, bool treeLink)
        {
            ConceptLink Par2Child = new ConceptLink();
            Par2Child.IsTreeLink = treeLink;
            Par2Child.ConnectedConceptNode = Child;
            // The parent's link goes at the end, so the child becomes the last sibling.
            _Children.Add(Par2Child);

            ConceptLink Child2Par = new ConceptLink();
            Child2Par.IsTreeLink = treeLink;
            Child2Par.ConnectedConceptNode = this;
            Child.Parents.Add(Child2Par);
        }

        /// <summary>
        /// Remove both connections to this node - from this node to its parent and from
        /// its parent to the node.
        /// </summary>
        /// <param name="Child"></param>
        public void DeleteChild(ConceptNode Child)
        {
            // The list is changed in the loop, so it must break right after Remove or the
            // enumerator throws.
            foreach (ConceptLink link in _Children)
            {
                if (link.ConnectedConceptNode == Child)
                {
                    // Only the first matching link goes; duplicate edges need one call each.
                    _Children.Remove(link);
                    break;
                }
            }

            foreach (ConceptLink link in Child.Parents)
            {
                if (link.ConnectedConceptNode == this)
                {
                    Child.Parents.Remove(link);
                    break;
                }
            }

        }

        public void DeleteParent(ConceptNode Parent)
        {
            // remove the link in this node to the parent.
            foreach (ConceptLink link in _Parents)
            {
                if (link.ConnectedConceptNode == Parent)
                {
                    _Parents.Remove(link);
                    break;
                }
            }

            // remove the link in the parent to this node.
            foreach (ConceptLink link in Parent.Children)
            {
                if (link.ConnectedConceptNode == this)
                {
                    Parent.Children.Remove(link);
                    break;
                }
            }
        }

        public ConceptNode KindOfClone()
        {
            // The font object is shared with the original, not copied, and links are not copied.
            ConceptNode ret = new ConceptNode(_Shape, _FillColor, _EdgeColor, _TextColor,
                _Bounds.Width, _Bounds.Height, _Font);

            if (_Note != null)
            {
                ret.Note = (ConceptNote)_Note.Clone();
            }

            ret.Caption = _Caption;

            ret.ParNumber = ParNumber;
            ret.ParTotal  = ParTotal;
            ret.PrefixLength = PrefixLength;
            ret.Visible      = Visible;

            ret.Top = Top;
            ret.Left = Left;
            ret.HasPosition = HasPosition;

            return ret;
        }

        #region MapToText
        /// <summary>
        /// The paragraph number where the concept starts.  This field
        /// is a run time field filled in by PlaceConceptMap.
        /// </summary>
        public int ParNumber
        {
            get
            {
                return _parnum;
            }
            set
            {
                _parnum = value;
            }
        }

        /// <summary>
        /// The length of the concept node.  For a topic with a merged
        /// note, this can be > 1 par.
        /// </summary>
        public int ParTotal
        {
            get
            {
                return _partotal;
            }
            set
            {
                _partotal = value;
            }
        }

        public bool Visible 
        {
            get
            {
                return _visible;
            }
            set
            {
                _visible = value;
            }
        }

        public int PrefixLength
        {
            get
            {
                return _pl;
            }
            set
            {
                _pl = value;
            }
        }
        public int Indent
        {
            get
            {
                return _indent;
            }
            set
            {
                _indent = value;
            }
        }
        #endregion
        #region graphStuff

        /// <summary>
        /// The level of this node in a tree.  This will only be meaningful
        /// when the node is a member of a tree.  The level is increased
        /// by 1 for each parent that has this node has a tree child.  Without
        /// this adaptation, the level  of a node will reflect the number of
        /// parents and not the number of tree parents.
        /// </summary>
        public int Level
        {
            get
            {
                int level = 0;

                // Counts tree-link steps up to the root; a root is level 0.
                ConceptNode tree_parent = GetTreeParent();
                while (tree_parent != null)
                {
                    tree_parent = tree_parent.GetTreeParent();
                    ++level;
                }

                return level;
            }
        }

        public void InsertChild(int index, ConceptNode Child, bool treeLink)
        {
            ConceptLink Par2Child = new ConceptLink();
            Par2Child.IsTreeLink = treeLink;
            Par2Child.ConnectedConceptNode = Child;
            // Only the parent's child list takes the position; the child's back link is added at
            // the end.
            _Children.Insert(index, Par2Child);

            ConceptLink Child2Par = new ConceptLink();
            Child2Par.IsTreeLink = treeLink;
            Child2Par.ConnectedConceptNode = this;
            Child.Parents.Add(Child2Par);
        }

        /// <summary>
        /// Find out your sibling order where we start at one instead of
        /// ConceptNode.SiblingOrder that starts at 0.
        /// </summary>
        /// <returns></returns>
        public int SiblingOrderEx()
        {
            ConceptNode cnParent = GetTreeParent();
            if (cnParent == null)
                return 0;

            // Counts from 1 among all of the parent's children, plain links included; a root gives
            // 0 and a node not found gives -1.
            int retVal = 1;
            foreach (ConceptLink link in cnParent.Children)
            {
                if (link.ConnectedConceptNode == this)
                    return retVal;

                retVal++;
            }

            return -1;
        }


        /// <summary>
        /// Hide this tree by refering to the _visible flag of each node
        /// in the tree.
        /// </summary>
        /// <param name="value"></param>
        public void ShowTree(bool value)
        {
            // The enumerator skips this node, so only its descendants change and it keeps its own
            // visibility.
            CMTreeEnumerator EN = new CMTreeEnumerator(this);

            // add the children.
            while (EN.MoveNext())
            {
                ConceptNode cn = EN.Current;

                if (cn != null)
                {
                    cn._visible = value;

                    if (value == false)
                        cn.ParNumber = -1;
                }
            }
        }
        #endregion
        #region XML OUTPUT
        /// <summary>
        /// Create xml output to describe this concept.
        /// </summary>
        /// <param name="sw"></param>
        public void WriteXML(StreamWriter sw)
        {
            int ConceptId = CMUtil.XMLObjectIdFor(this);

            // first write the concept description.
            sw.WriteLine(
                String.Format("\t<node id=\"{0}\" has_position=\"{1}\" is_visible=\"{2}\" edge_color=\"{3}\" fill_color=\"{4}\" text_color=\"{5}\" shape=\"{6}\" >",
                ConceptId,
                CMUtil.boolToString(HasPosition),
                CMUtil.boolToString(Visible),
                CMUtil.ColorToString(EdgeColor),
                CMUtil.ColorToString(FillColor),
                CMUtil.ColorToString(TextColor),
                CMUtil.ShapeToString(Shape)));

            // Caption is escaped with SecurityElement.Escape, not XmlWriter, and is written even
            // when null.
            sw.WriteLine("\t\t<caption>{0}</caption>", System.Security.SecurityElement.Escape(Caption));
            
            sw.WriteLine(
                String.Format("\t\t<bounds x=\"{0}\" y=\"{1}\" width=\"{2}\" height=\"{3}\"/>",
                            Bounds.X, Bounds.Y, Bounds.Width, Bounds.Height)
                        );

            if (Note != null)
            {
                Note.WriteXML(sw);
            }

            sw.WriteLine("\t</node>");

        }

        /// <summary>
        /// Write an xml description of the links from this concept.
        /// </summary>
        /// <param name="sw"></param>
        public void WriteXML_links(StreamWriter sw)
        {
            int ConceptId = CMUtil.XMLObjectIdFor(this);

            foreach (ConceptLink link in Children)
            {
                // A child outside Nodes still gets a fresh id, but no node element with that id
                // was written.
                int LinkedId = CMUtil.XMLObjectIdFor(link.ConnectedConceptNode);

                sw.WriteLine(string.Format("\t<link from=\"{0}\" to=\"{1}\" is_tree=\"{2}\"/>", ConceptId, LinkedId, CMUtil.boolToString(link.IsTreeLink)));
            }
        }

        #endregion 
    }
}
