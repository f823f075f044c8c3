using System;

namespace Translator {
  /// <summary>
  /// One attribute of an HTML tag: its name, its value (null when the tag gives none) and the
  /// quote character that delimited the value ('\0' when unquoted).
  /// </summary>
  public class Attribute : ICloneable {
    public Attribute() : this("", null, '\0') {
    }

    public Attribute(string name, string value, char delim) {
      Name = name;
      Value = value;
      Delim = delim;
    }

    public string Name { get; set; }

    public string Value { get; set; }

    public char Delim { get; set; }

    public object Clone() {
      return new Attribute(Name, Value, Delim);
    }
  };
};
