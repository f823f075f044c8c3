using System;

namespace Translator {
  /// <summary>
  /// Character reader over Source that ParseHTML builds on: the position, look-ahead, white space
  /// and the name/value/delimiter of the attribute being read, which AddAttribute adds to the list.
  /// </summary>
  public class Parse : AttributeList {
    protected string m_source = "";
    protected int m_idx;
    protected string m_tag = "";

    public string ParseName;
    public string ParseValue;
    public char ParseDelim;

    public string Source {
      get { return m_source; }
      set {
        m_source = value ?? "";
        m_idx = 0;
      }
    }

    public bool Eof() {
      return m_idx >= m_source.Length;
    }

    public void Advance() {
      m_idx++;
    }

    public static bool IsWhiteSpace(char ch) {
      return "\t\n\r ".IndexOf(ch) != -1;
    }

    public void EatWhiteSpace() {
      while (!Eof() && IsWhiteSpace(GetCurrentChar())) {
        Advance();
      }
    }

    /// <summary>
    /// Past the end this gives '>', so a tag cut off by the end of the source ends there.
    /// </summary>
    public char GetCurrentChar(int peek) {
      return m_idx + peek < m_source.Length ? m_source[m_idx + peek] : '>';
    }

    public char GetCurrentChar() {
      return GetCurrentChar(0);
    }

    public char AdvanceCurrentChar() {
      return m_source[m_idx++];
    }

    public void ParseAttributeName() {
      EatWhiteSpace();
      while (!Eof() && !IsWhiteSpace(GetCurrentChar()) && GetCurrentChar() != '=' && GetCurrentChar() != '>') {
        ParseName += GetCurrentChar();
        Advance();
      }
      EatWhiteSpace();
    }

    /// <summary>
    /// Reads "=value", "='value'" or "=\"value\""; without '=' the attribute has no value.
    /// </summary>
    public void ParseAttributeValue() {
      if (GetCurrentChar() != '=') {
        ParseValue = null;
        return;
      }
      Advance();
      EatWhiteSpace();
      if (GetCurrentChar() == '\'' || GetCurrentChar() == '"') {
        ParseDelim = GetCurrentChar();
        Advance();
        while (!Eof() && GetCurrentChar() != ParseDelim) {
          ParseValue += GetCurrentChar();
          Advance();
        }
        Advance();
      } else {
        while (!Eof() && !IsWhiteSpace(GetCurrentChar()) && GetCurrentChar() != '>') {
          ParseValue += GetCurrentChar();
          Advance();
        }
      }
      EatWhiteSpace();
    }

    public void AddAttribute() {
      if (!string.IsNullOrEmpty(ParseName)) {
        Add(new Attribute(ParseName, ParseValue, ParseDelim));
      }
    }
  };
};
