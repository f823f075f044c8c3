using System;
using System.Collections;

namespace Translator {
  /// <summary>
  /// A tag name and its attributes, in source order. The indexers give null for a position or a
  /// name (compared without regard to case) that is not there.
  /// </summary>
  public class AttributeList : Attribute {
    protected ArrayList m_list = new ArrayList();

    public void Add(Attribute a) {
      m_list.Add(a);
    }

    public void Clear() {
      m_list.Clear();
    }

    public int Count {
      get { return m_list.Count; }
    }

    public ArrayList List {
      get { return m_list; }
    }

    public Attribute this[int index] {
      get { return index >= 0 && index < m_list.Count ? (Attribute)m_list[index] : null; }
    }

    public Attribute this[string name] {
      get {
        foreach (Attribute a in m_list) {
          if (string.Equals(a.Name, name, StringComparison.OrdinalIgnoreCase)) {
            return a;
          }
        }
        return null;
      }
    }
  };
};
