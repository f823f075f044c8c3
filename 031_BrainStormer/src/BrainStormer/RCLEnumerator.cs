/*
 * Yields every node of a list that has no tree-link parent, each one followed by its tree-link
 * descendants in depth-first pre-order, before moving on to the next such node. It shares the
 * RCLState frame with CMTreeEnumerator. A frame whose node is null stands for the list itself,
 * with idx indexing the list, and it sits at the bottom of the stack beneath the frames of the
 * current tree path.
 */
using System.Collections.Generic;

namespace BrainStormer
{
    /// <summary>
    /// Enumerate Roots and Children of a concept map.  The enumerator walks
    /// from the roots in the list of nodes and then through their tree
    /// children, using a stack.
    /// </summary>
    public class RCLEnumerator : System.Collections.Generic.IEnumerator<ConceptNode>
    {        // state about the vec enumeration
        List<ConceptNode> _list;
        Stack<RCLState> _stack;


        public RCLEnumerator(List<ConceptNode> list)
        {
            _list = list;

            Reset();
        }
        #region IEnumerator
        public ConceptNode Current
        {
            get 
            {
                RCLState s = _stack.Peek();
                if (s.cn != null)
                {
                    if (s.idx == -1)
                        return s.cn;

                    return s.cn.Children[s.idx].ConnectedConceptNode;

                }
                else return _list[s.idx]; 
            }
        }

        public void Dispose()
        {
        }

        object System.Collections.IEnumerator.Current
        {
            get
            {
                RCLState s = _stack.Peek();
                if (s.cn != null)
                {
                    if (s.idx == -1)
                        return s.cn;

                    return s.cn.Children[s.idx].ConnectedConceptNode;

                }
                else return _list[s.idx]; 
            }
        }

        /// <summary>
        /// For example, the list [A, B, C] with B a tree child of A returns A, then B from A's
        /// frame, then C, and then false. B is skipped at list level because it has a tree parent.
        /// </summary>
        public bool MoveNext()
        {   
            RCLState s;
            ConceptNode cn;
            for (s = _stack.Pop(); ; s = _stack.Pop())
            {
                cn = null;
                // This is the list frame: advance to the next node with no tree parent, push the
                // list frame back, and then push a frame for that root.
                if (s.cn == null)
                {

                    for (++s.idx; s.idx < _list.Count; ++s.idx)
                    {
                        bool hasTree = false;
                        foreach(ConceptLink link in _list[s.idx].Parents)
                        {
                            if (link.IsTreeLink)
                            {
                                hasTree = true;
                                break;
                            }
                        }
                        if(hasTree == false)
                        {
                            _stack.Push(s);
                            cn = _list[s.idx];
                            break;
                        }
                    }
                }
                else
                {
                    for (++s.idx; s.idx < s.cn.Children.Count; ++s.idx)
                    {
                        if (s.cn.Children[s.idx].IsTreeLink)
                        {
                            _stack.Push(s);
                            cn = s.cn.Children[s.idx].ConnectedConceptNode;
                            break;
                        }
                    }
                }
                // The list frame is the bottom one, so an empty stack means the list and every
                // tree are used up.
                if (cn != null || _stack.Count == 0)
                    break;
            }

            if (cn == null)
                return false;

            // The new frame starts at -1, so Current returns its node.
            s = new RCLState(cn, -1);
            _stack.Push(s);
            return true;
        }

        public void Reset()
        {
            RCLState s = new RCLState(null, -1);
            _stack = new Stack<RCLState>();
            _stack.Push(s);
        }
        #endregion
    }
}
