/*
 * Walks depth-first, in pre-order, through the nodes reachable from a start node by tree links,
 * skipping plain links. A stack of RCLState frames keeps, for each node on the current path, the
 * last child index tried; MoveNext resumes the top frame, and Current reads the top frame's node.
 * MoveNext never returns the start node itself.
 */
using System.Collections.Generic;

namespace BrainStormer
{
    /// <summary>
    /// A stack frame: a node and its last child index visited, with -1 meaning none yet.
    /// </summary>
    class RCLState
    {
        internal int idx;
        internal ConceptNode cn;
        internal RCLState(ConceptNode inCn, int inIdx)
        {
            idx = inIdx;
            cn = inCn;
        }
    }
    /// <summary>
    /// Ienumerator for a tree of concepts
    /// </summary>
    public class CMTreeEnumerator : System.Collections.Generic.IEnumerator<ConceptNode>
    {
        ConceptNode _cmStart;
        Stack<RCLState> _stack;
        #region IEnumerator
        public CMTreeEnumerator(ConceptNode cn)
        {
            _cmStart = cn;     

            Reset();
        }

        public ConceptNode Current
        {
            get { return _stack.Peek().cn; }
        }

        public void Dispose()
        {
        }

        object System.Collections.IEnumerator.Current
        {
            get 
            {
                return _stack.Peek().cn;
            }
        }

        public bool MoveNext()
        {
            RCLState s;
            ConceptNode cn;
            // For example, A with tree children B and C, where B has tree child D, yields B, D, C,
            // and then false.
            for (s = _stack.Pop(); ; s = _stack.Pop())
            {
                cn = null;
                for (++s.idx; s.idx < s.cn.Children.Count; ++s.idx)
                {
                    if (s.cn.Children[s.idx].IsTreeLink)
                    {
                        _stack.Push(s);
                        cn = s.cn.Children[s.idx].ConnectedConceptNode;
                        break;
                    }
                }
                if (cn != null || _stack.Count == 0)
                    break;
            }

            if (cn == null)
                return false;

            s = new RCLState(cn, -1);
            _stack.Push(s);
            return true;
        }

        public void Reset()
        {
            RCLState s = new RCLState(_cmStart, -1);
            _stack = new Stack<RCLState>();
            _stack.Push(s);
        }
        #endregion
    }
}
