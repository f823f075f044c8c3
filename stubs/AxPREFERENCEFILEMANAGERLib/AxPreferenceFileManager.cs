// Stands in for the PreferenceFileManager ActiveX control's wrapper (AxPREFERENCEFILEMANAGERLib.AxPreferenceFileManager):
// a plain Windows Forms control reading and writing values by section and name in the INI-style file PrefFileName.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Windows.Forms;

namespace AxPREFERENCEFILEMANAGERLib
{
    public class AxPreferenceFileManager : Control, ISupportInitialize
    {
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public string PrefFileName { get; set; } = "";

        string FilePath => PrefFileName.Replace('\\', Path.DirectorySeparatorChar);

        List<string> ReadLines() => File.Exists(FilePath) ? new List<string>(File.ReadAllLines(FilePath)) : new List<string>();

        static bool IsSection(string line, out string name)
        {
            string t = line.Trim();
            name = t.Length > 1 && t[0] == '[' && t[t.Length - 1] == ']' ? t.Substring(1, t.Length - 2).Trim() : null;
            return name != null;
        }

        /// <summary>The line of name in section (or -1), and where the section ends (-1 when it is missing).</summary>
        static int Find(List<string> lines, string section, string name, out int sectionEnd)
        {
            bool inSection = false;
            sectionEnd = -1;
            for (int i = 0; i < lines.Count; i++)
            {
                if (IsSection(lines[i], out string s))
                {
                    if (inSection) return -1;
                    inSection = string.Equals(s, section, StringComparison.OrdinalIgnoreCase);
                    if (inSection) sectionEnd = i + 1;
                    continue;
                }
                if (!inSection) continue;
                if (lines[i].Trim().Length > 0) sectionEnd = i + 1;
                int eq = lines[i].IndexOf('=');
                if (eq > 0 && string.Equals(lines[i].Substring(0, eq).Trim(), name, StringComparison.OrdinalIgnoreCase))
                    return i;
            }
            return -1;
        }

        /// <summary>The value of name in section, or defaultValue when the file, section or name is missing.</summary>
        public string GetValue(string section, string name, string defaultValue)
        {
            List<string> lines = ReadLines();
            int at = Find(lines, section, name, out int end);
            return at < 0 ? defaultValue : lines[at].Substring(lines[at].IndexOf('=') + 1).Trim();
        }

        /// <summary>Sets name in section to value, adding the section or the name when missing.</summary>
        public void SetValue(string section, string name, string value)
        {
            List<string> lines = ReadLines();
            int at = Find(lines, section, name, out int end);
            string line = name + "=" + value;
            if (at >= 0) lines[at] = line;
            else if (end >= 0) lines.Insert(end, line);
            else
            {
                lines.Add("[" + section + "]");
                lines.Add(line);
            }
            string dir = Path.GetDirectoryName(Path.GetFullPath(FilePath));
            Directory.CreateDirectory(dir);
            File.WriteAllLines(FilePath, lines);
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
