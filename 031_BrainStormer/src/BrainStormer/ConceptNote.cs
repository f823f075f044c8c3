/*
 * Holds one note's rich text, plain text, size and open state. Binary serialization keeps those
 * fields but skips the paragraph number, paragraph total and indent, so a deserialized note has
 * all three at 0. WriteXML emits a tab-indented note element carrying the size, the open flag and
 * the escaped RTF text.
 */
using System;
using System.IO;

namespace BrainStormer
{
  [Serializable]
  public class ConceptNote : ICloneable
  {

    private string _RTFText;
    private string _Text;
    private int _Width;
    private int _Height;
    private bool _IsOpen;
    [NonSerialized()]
    private int _parnum;
    [NonSerialized()]
    private int _partotal;
    [NonSerialized()]
    private int _indent;

    public ConceptNote() : base()
    {
      // A new note starts open; all other fields keep their defaults until set.
      _IsOpen = true;
    }

    // Properties

    public string RTFText
    {
      get { return _RTFText; }
      set { _RTFText = value; }
    }

    public string Text
    {
      get { return _Text; }
      set { _Text = value; }
    }

    public int Width
    {
      get { return _Width; }
      set { _Width = value; }
    }

    public int Height
    {
      get { return _Height; }
      set { _Height = value; }
    }

    public bool IsOpen
    {
      get { return _IsOpen; }
      set { _IsOpen = value; }
    }

    public int ParNumber
    {
      get { return _parnum; }
      set { _parnum = value; }
    }

    public int ParTotal
    {
      get { return _partotal; }
      set { _partotal = value; }
    }


    /// <summary>
    /// Visible and IsOpen both read and write _IsOpen, so setting either one changes the other.
    /// </summary>
    public bool Visible
    {
      get { return _IsOpen; }
      set { _IsOpen = value; }
    }

    public int Indent
    {
      get { return _indent; }
      set { _indent = value; }
    }

    #region ICloneable Members

    /// <summary>
    /// MemberwiseClone makes a shallow copy: every field is copied, including the non-serialized
    /// ones, and both notes share the same string instances.
    /// </summary>
    public object Clone()
    {
      return this.MemberwiseClone();
    }

    #endregion

    /// <summary>
    /// Only height, width, open state and RTFText reach the XML; Text, the paragraph values and the
    /// indent are not written.
    /// </summary>
    public void WriteXML(StreamWriter sw)
    {
      sw.WriteLine(string.Format("\t\t<note height=\"{0}\" width=\"{1}\" is_open=\"{2}\">", _Height, _Width, CMUtil.boolToString(_IsOpen)));
      CMUtil.WriteXMLEscapedText(sw, this._RTFText, "rtf_text", true);
      sw.WriteLine("\t\t</note>");
    }
  }
}
