#region

#region

using System;

#endregion

#endregion

namespace Translator {
  /// <summary>
  /// Tag reader built on Parse. Parse() hands back text one character at a time, and returns '\0'
  /// after it has consumed a whole tag, whose name and attributes GetTag then returns.
  /// </summary>
  public class ParseHTML : Parse {
    public ParseHTML() {
    }

    public AttributeList GetTag() {
      var tag = new AttributeList();

      // Get tag
      tag.Name = m_tag;

      // Get tag attributes
      foreach (Attribute attribute in List) {
        // The list is new, so the Clear at the start of the next ParseTag does not empty the tag
        // the caller holds.
        tag.Add((Attribute)attribute.Clone());
      }

      return tag;
    }

    public string BuildTag() {
      // Just name
      var tag = "<";

      // Get tag
      tag += m_tag;

      // Get the attributes
      for (var i = 0; this[i] != null; i++) {
        tag += " ";

        if (this[i].Value == null) {
          // no value, just print out name
          if (this[i].Delim != '\0') {
            tag += this[i].Delim;
          } // end delim
          tag += this[i].Name;
          if (this[i].Delim != '\0') {
            tag += this[i].Delim;
          } // end delim
        } else {
          // name and va;ue
          tag += this[i].Name;
          // add it if it exists
          if (this[i].Value != null) {
            tag += "=";
            if (this[i].Delim != '\0') {
              tag += this[i].Delim;
            } // end delim
            tag += this[i].Value;
            if (this[i].Delim != '\0') {
              tag += this[i].Delim;
            } // end delim
          }
        }
      } // end get all attributes

      // Close it off
      tag += ">";
      // return this as a tag
      return tag;
    }

    // Parse the tag
    #region Tag

    protected void ParseTag() {
      // Save the tag
      m_tag = "";
      Clear();

      // Now get a word
      if (GetCurrentChar() == '!' && GetCurrentChar(1) == '-' &&
        GetCurrentChar(2) == '-') {
        // Then get all the text up to the ending --
        while (!Eof()) {
          // If ending --, then exit
          if (GetCurrentChar() == '-' && GetCurrentChar(1) == '-' &&
            GetCurrentChar(2) == '>') {
            break;
          }

          if (GetCurrentChar() != '\r') {
            m_tag += GetCurrentChar();
          }
          Advance();
        }

        // Do the last -- 
        m_tag += "--";
        Advance();
        Advance();
        Advance();
        // Break
        ParseDelim = '\0';
        return;
      }
      // The name runs to whitespace or '>', so "</div>" yields the name "/div".
      while (!Eof() && !IsWhiteSpace(GetCurrentChar()) &&
        GetCurrentChar() != '>') {
        m_tag += GetCurrentChar();
        Advance();
      }

      // Get the attributes, data until we hit a >
      EatWhiteSpace();
      while (GetCurrentChar() != '>') {
        // Get the attribute name
        ParseName = "";
        ParseValue = "";
        ParseDelim = '\0';
        ParseAttributeName();
        // If no data (no = sig), then this is a 1 param command...the name
        // run away
        if (GetCurrentChar() == '>') {
          ParseValue = null;
          AddAttribute();
          break;
        }

        // Otherwise this ha sa value, so read it in and all it
        ParseAttributeValue();
        AddAttribute();
      }

      // End tag
      Advance();
    }

    #endregion Tag

    // Parse a section and return the character if p is true, otherwise
    // return HTML
    public char Parse() {
      // Load in HTML tags and return '\0'
      // If something else, return the char
      if (GetCurrentChar() == '<') {
        // A tag (</p> or <p>)
        Advance();
        var c = char.ToUpper(GetCurrentChar());
        // Only a letter, '!' or '/' after '<' starts a tag. Otherwise the '<' is dropped and the
        // character after it is returned as text.
        if ((c >= 'A' && c <= 'Z') || c == '!' || c == '/') {
          ParseTag();
          return '\0';
        }
        return AdvanceCurrentChar();
      }
      return AdvanceCurrentChar();
    }
  };
};
