using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Runtime.Serialization;
using System.Xml;

namespace BrainStormer
{
    /// <summary>
    /// the representation of a map.  Consists of a collection of concepts.
    /// </summary>
    [Serializable()]
    public class ConceptMap
    {
        /// <summary>
        /// The map owns its node list; the nodes hold their own links to each other.
        /// </summary>
        private int _Zoom;
        private List<ConceptNode> _Nodes;

        //////////////////////
        // version 0 version
        private int _Version;

        ///////////////////////
        // version 1 additions
        // we added _BackColor as a field to the Map after version 0
        // and it will be null for OLD maps so
        // Added OptionalFieldAttribute
        [OptionalField(VersionAdded = 2)]
        private int     _BackColor;

        // these are the values for the last selected/clicked part
        // of the text in the text tab.
        private int     _curPar;
        private int     _curChar;

        // the length of a note label to show.
        private int     _prefixLabel;

        /// <summary>
        /// Not saved, so after an undo or load it is 0 until set again.
        /// </summary>
        [NonSerialized]
        private int _partotal;

        /// <summary>
        /// initialize and empty map.  It is initialized with a cleared
        /// list of Nodes.
        /// </summary>
        public ConceptMap()
        {
            _Nodes = new List<ConceptNode>();
            // A new map starts with a light grey, fully opaque background.
            _BackColor = Color.FromArgb(255, 240, 240, 240).ToArgb();
            _Version = 0;
        }

        /// <summary>
        /// Reads one map in the format WriteXML writes: the nodes with their notes first, then
        /// the links between them by the ids the nodes were written with.
        /// </summary>
        public ConceptMap(StreamReader xmlSR) : this()
        {
            XmlReader xr = XmlReader.Create(xmlSR);
            xr.MoveToContent();
            XmlDocument doc = new XmlDocument();
            doc.Load(xr.ReadSubtree());
            XmlElement map = doc.DocumentElement;

            BackColorInt = CMUtil.HTMLHexStringToColorInt(map.GetAttribute("bg_color"));
            PrefixLabel = int.Parse(map.GetAttribute("prefix_label"));

            foreach (XmlElement node in map.GetElementsByTagName("node"))
            {
                ConceptNode cn = new ConceptNode();
                cn.xmlID = int.Parse(node.GetAttribute("id"));
                cn.HasPosition = node.GetAttribute("has_position") == "1";
                cn.Visible = node.GetAttribute("is_visible") == "1";
                cn.EdgeColor = Color.FromArgb(CMUtil.HTMLHexStringToColorInt(node.GetAttribute("edge_color")));
                cn.FillColor = Color.FromArgb(CMUtil.HTMLHexStringToColorInt(node.GetAttribute("fill_color")));
                cn.TextColor = Color.FromArgb(CMUtil.HTMLHexStringToColorInt(node.GetAttribute("text_color")));
                cn.Shape = CMUtil.StringToShape(node.GetAttribute("shape"));
                cn.Caption = node["caption"].InnerText;
                XmlElement b = node["bounds"];
                cn.Bounds = new Rectangle(int.Parse(b.GetAttribute("x")), int.Parse(b.GetAttribute("y")),
                    int.Parse(b.GetAttribute("width")), int.Parse(b.GetAttribute("height")));
                XmlElement note = node["note"];
                if (note != null)
                {
                    cn.Note = new ConceptNote();
                    cn.Note.Height = int.Parse(note.GetAttribute("height"));
                    cn.Note.Width = int.Parse(note.GetAttribute("width"));
                    cn.Note.IsOpen = note.GetAttribute("is_open") == "1";
                    if (note["rtf_text"] != null)
                        cn.Note.RTFText = note["rtf_text"].InnerText;
                }
                AddConcept(cn);
            }

            // Tree links are made before the others, so each node gets back the tree parent it had.
            foreach (string tree in new string[] { "1", "0" })
                foreach (XmlElement link in map.GetElementsByTagName("link"))
                    if (link.GetAttribute("is_tree") == tree)
                        LinkConcepts(int.Parse(link.GetAttribute("from")), int.Parse(link.GetAttribute("to")),
                            tree == "1");
        }

        public int Zoom
        {
            get   { return _Zoom;  }
            set   { _Zoom = value; }           
        }

        public List<ConceptNode> Nodes
        {
            get { return _Nodes;  }
        }

        public int BackColorInt
        {
            get { return _BackColor;  }
            set { _BackColor = value; }
        }

        public int  Version
        {
            get { return _Version;  }
            set { _Version = value; } 
        }

        /// <summary>
        /// Remove all notes.
        /// </summary>
        public void    Clear()
        {
            Nodes.Clear();
        }

        /// <summary>
        /// Add a concept to the map.
        /// </summary>
        /// <param name="cn"></param>
        public void AddConcept(ConceptNode cn)
        {
            Nodes.Add(cn);
        }
        /// <summary>
        /// Remove a concept from the list.  Doesn't delete parent/child links so you
        /// have to clean those up too.
        /// </summary>
        /// <param name="cn"></param>
        public void DeleteConcept(ConceptNode cn)
        {
            // Only takes the node out of the list; any link that still points at it stays in
            // place.
            Nodes.Remove(cn);
        }

        /// <summary>
        /// Make a link between two nodes.  We don't prevent 
        /// linksing to self or circular links. This also sets the
        /// treeLink to true if it can be a tree link and is false
        /// if adding this link will make the node be part of
        /// more than the one tree.
        /// </summary>
        /// <param name="Parent"></param>
        /// <param name="Child"></param>
        public bool LinkConcepts(ConceptNode Parent, ConceptNode Child, out bool treeLink)
        {
            treeLink = true;

            // Refuses a second link between the same parent and child; a reverse link is still
            // allowed.
            if (Parent.IsParentOf(Child))
                return false;

            // A node may have just one tree parent. Any further parent gets a plain link, so the
            // tree walk stays acyclic.
            if (Child.GetTreeParent() != null)
            {
                treeLink = false;
            }
            // see if the child is a child of any 
            else if (TreeContains(Child, Parent))
            {
                treeLink = false;
            }

            Parent.AddChild(Child, treeLink);
            return true;
        }

        /// <summary>
        /// link two concepts by their id, going from parID->kidID.
        /// in_tree specifies whether or not to make the link, a treeLink.
        /// returns true if the nodes were successfully linked.
        /// this function will verify the tree link mode and will print an
        /// error message to the console if the tree link is
        /// not consistent.
        /// </summary>
        public bool LinkConcepts(int parID, int kidID, bool in_tree)
        {
            // find cm.ConceptByID(item.kidIdx) and cm.ConceptByID(item.parentIdx).		
            ConceptNode cn_parent = Nodes.Find(delegate(ConceptNode cn) { return cn.xmlID == parID; });
            // Both ids must exist in Nodes. A missing one gives null and LinkConcepts then throws.
            ConceptNode cn_child = Nodes.Find(delegate(ConceptNode cn) { return cn.xmlID == kidID; });
		
            bool wasTree;
            bool linked = LinkConcepts(cn_parent, cn_child, out wasTree);
		
            // The link is still made with the mode LinkConcepts chose, not the one asked for; a
            // mismatch is only written to the console.
            if (wasTree != in_tree)
            {
                System.Console.WriteLine("tree mismatch, you need to figure this out");
            }
            return linked;
        }

        /// <summary>
        /// Does the Tree headed by TreeTop contain canCN.
        /// </summary>
        /// <param name="TreeTop"></param>
        /// <param name="canCN"></param>
        /// <returns></returns>
        public bool TreeContains(ConceptNode TreeTop, ConceptNode canCN)
        {
            // TreeTop itself is not visited, so a node never counts as part of its own tree here.
            CMTreeEnumerator EN = new CMTreeEnumerator(TreeTop);

            while (EN.MoveNext())
            {
                if (EN.Current == canCN)
                    return true;
            }

            return false;
        }

        /// <summary>
        /// this functions intializes the color of the map to be the same as the
        /// background window color when the map is deserialized, if this is
        /// an old map, and it doesn't have a _BackColor filed.
        /// </summary>
        [OnDeserializing]
        void SetBackColorDefault(StreamingContext sc)
        {
            // The background would look totally off with old maps
            // to maintain the same background color, I've decided
            // to revert back to what it looked like in .NET 1.0
            _BackColor = unchecked((int)0x8000000F);
        }

        #region MapLoc

        /// <summary>
        /// return the paragraph number where the caret was in the last
        /// clicked concept or note, so that we can scroll back to that
        /// location.
        /// </summary>
        public int ParLoc
        {
            get
            {
                return _curPar;
            }
            set
            {
                _curPar = value;
            }
        }

        /// <summary>
        /// the character position within the paragraph to scroll to.
        /// </summary>
        public int CharLoc
        {
            get
            {
                return _curChar;
            }
            set
            {
                _curChar = value;
            }

        }

        /// <summary>
        /// the length of a label on a Note
        /// </summary>
        public int PrefixLabel
        {
            get
            {
                return _prefixLabel;
            }
            set
            {
                _prefixLabel = value;
            }
        }

        /// <summary>
        /// the number of paragraphs in the text of the map.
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

        /// <summary>
        /// Find the node that is at the input par in the text tab.
        /// </summary>
        /// <param name="par"></param>
        /// <returns></returns>
        public ConceptNode nodeAt(int par)
        {
            foreach (ConceptNode cn in Nodes)
            {
                // Hidden nodes are skipped. The span is half-open: a node at par 3 with total 2
                // covers pars 3 and 4.
                if (cn.ParNumber <= par && (cn.ParNumber + cn.ParTotal) > par && cn.Visible)
                    return cn;
            }

            return null;
        }

        /// <summary>
        /// Find a node with a note that is at the selected paragraph.
        /// </summary>
        /// <param name="par"></param>
        /// <returns></returns>
        public ConceptNode noteAt(int par)
        {
            foreach (ConceptNode cn in Nodes)
            {
                if (cn.Note != null && cn.Note.ParNumber <= par && (cn.Note.ParNumber + cn.Note.ParTotal) > par && cn.Note.Visible)
                    return cn;
            }

            return null;
        }

        /// <summary>
        /// Determine the order of the node among the tree roots.
        /// </summary>
        /// <param name="tNode"></param>
        /// <returns></returns>
        public int topLevelSiblingOrder(ConceptNode tNode)
        {
            // Counts from 1 among nodes with no parents at all. A node that is not such a root
            // returns the root count plus one.
            int retVal = 1;
            foreach (ConceptNode cn in Nodes)
            {
                if (cn.Parents.Count == 0)
                {
                    if (cn.Equals(tNode))
                        return retVal;

                    ++retVal;
                }
            }
            return retVal;
        }
        #endregion

        /// <summary>
        /// Delete this node from the parent and child, and then delete all
        /// the children and reset any top
        /// </summary>
        /// <param name="cn"></param>
        public void DeleteTree(ConceptNode cn, int level)
        {
            // Both branches remove the node and, at level 0 only, its parent links; the children
            // are deleted only when it has tree children.
            if (cn.HasTreeChildren())
            {
                // Only tree child links are followed here, so a node reached by a plain
                // link is not deleted.
                foreach (ConceptLink cl in cn.Children)
                {
                    if (cl.IsTreeLink)
                        DeleteTree(cl.ConnectedConceptNode, level + 1);
                }

                if (level == 0)
                {
                    // I'm a top tree node, so unlink 
                    foreach (ConceptLink cl in cn.Parents)
                    {
                        // Only the first matching link in each parent is removed.
                        foreach (ConceptLink cp in cl.ConnectedConceptNode.Children)
                        {
                            if (cp.ConnectedConceptNode == cn)
                            {
                                cl.ConnectedConceptNode.Children.Remove(cp);
                                break;
                            }
                        }
                    }

                    // Parent links are removed only from the top node; links among deleted nodes
                    // stay, since those nodes all leave the map.
                    cn.Parents.Clear();
                }

                DeleteConcept(cn);
            }
            else
            {
                // if there are no children then we gotta clean up from the parent,
                // regardless of whether we're in a tree or not.
                if (level == 0)
                {                    
                    // I'm a top tree node, so unlink 
                    foreach (ConceptLink cl in cn.Parents)
                    {
                        foreach (ConceptLink cp in cl.ConnectedConceptNode.Children)
                        {
                            if (cp.ConnectedConceptNode == cn)
                            {
                                cl.ConnectedConceptNode.Children.Remove(cp);
                                break;
                            }
                        }
                    }

                    cn.Parents.Clear();
                }
                DeleteConcept(cn);
            }
        }

        /// <summary>
        /// Given a subtree clone the whole thing, i.e the original, its parent and its children,
        /// but not the orphaned parent container.
        /// </summary>
        /// <param name="cn"></param>
        /// <returns></returns>
        public ConceptNode CloneTree(ConceptNode cn)
        {
            // The clone's children get one parent link: the one AddChild adds.
            ConceptNode ret =  cn.KindOfClone();

            if (cn.HasTreeChildren())
            {

                foreach (ConceptLink cl in cn.Children)
                {
                    // Only tree child links are cloned; plain links are skipped.
                    if (!cl.IsTreeLink)
                        continue;
                    ConceptNode c = CloneTree(cl.ConnectedConceptNode);
                    ret.AddChild(c, true);
                }
            }

            return ret;
        }

        public void InsertTree(ConceptNode TreeTop, ConceptNode AtNode)
        {
            bool treeLink;
            // The nodes of TreeTop are added to this map first, then TreeTop is linked under
            // AtNode. Nodes must not already be in the list, or they appear twice.
            CMTreeEnumerator EN = new CMTreeEnumerator(TreeTop);

            // add the children.
            while (EN.MoveNext())
            {
                ConceptNode cn = EN.Current;
                AddConcept(cn);
            }

            // add the root.
            AddConcept(TreeTop);

            LinkConcepts(AtNode, TreeTop, out treeLink);
        }

        /// <summary>
        /// Add concepts of a tree without doing any linking.
        /// </summary>
        /// <param name="TreeTop"></param>
        public void AddTreeNodes(ConceptNode TreeTop)
        {
            // Only descendants are added; TreeTop itself is left to the caller.
            CMTreeEnumerator EN = new CMTreeEnumerator(TreeTop);

            // add the children.
            while (EN.MoveNext())
            {
                ConceptNode cn = EN.Current;
                AddConcept(cn);
            }
        }

        /// <summary>
        /// Tell us if we have a single root map.
        /// </summary>
        /// <returns></returns>
        public bool hasSingleRootTree()
        {
            int count = 0;

            foreach (ConceptNode cn in Nodes)
            {
                // A node with only plain parent links does not count as a root here.
                if (cn.Parents.Count == 0)
                {
                    if (++count > 1)
                        return false;
                }
            }

            // An empty map counts as single-root.
            return true;
        }

        /// <summary>
        /// write the contents of the Concept Map as XML.  Call this once for each map and it will
        /// write out the XML without an application header and create multiple maps in the output.
        /// </summary>
        /// <param name="sw"></param>
        public void WriteXML(StreamWriter sw)
        {
            // Ids restart at 1 for each map, so ids in different maps of one output file overlap.
            CMUtil.XMLReset();

            sw.WriteLine("<?xml version=\"1.0\"?>");
            string txt = string.Format("<ConceptMap xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xsi:schemaLocation=\"ConceptMap.xsd\" bg_color=\"{0}\" version=\"3\" prefix_label=\"{1:D}\">",
                 CMUtil.ColorIntToHTMLHexString(BackColorInt), PrefixLabel);

            sw.WriteLine(txt);

            // First... Pass to write all the concept nodes
            foreach (ConceptNode cn in Nodes)
            {
                cn.WriteXML(sw);
            }

            // Second... Pass to write all the links, now that each concept is described.
            foreach (ConceptNode cn in Nodes)
            {
                cn.WriteXML_links(sw);
            }

            sw.WriteLine("</ConceptMap>");

        }
    }
}
