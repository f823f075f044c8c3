/*
 * One end of a link as stored in a node's Children or Parents list: the node at the other end, and
 * whether the link is a tree link.
 */
using System;

namespace BrainStormer
{
    [Serializable]
    public class ConceptLink
    {
        private ConceptNode _ConnectedConceptNode;
        private bool _IsTreeLink;

        public ConceptLink()
        {
        }

        public ConceptNode ConnectedConceptNode
        {
            get { return _ConnectedConceptNode; }
            set { _ConnectedConceptNode = value; }
        }
        public bool IsTreeLink
        {
            get { return _IsTreeLink; }
            set { _IsTreeLink = value; }
        }
    }
}
