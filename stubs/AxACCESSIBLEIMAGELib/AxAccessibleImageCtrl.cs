// Stands in for the AccessibleImage ActiveX control's wrapper (AxACCESSIBLEIMAGELib.AxAccessibleImageCtrl): a plain
// Windows Forms control with the per-printer rendering settings, read and written in VB's parameterized form
// (UseMemDCForRendering(printer) = ...), kept in DALNELIO\PrinterBehavior.ini under the common application data
// folder, one section per printer.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Windows.Forms;

namespace AxACCESSIBLEIMAGELib
{
    /// <summary>One setting of every printer: Item(printer) reads and writes it.</summary>
    public sealed class PrinterSetting<T>
    {
        readonly string key;
        readonly T defaultValue;

        internal PrinterSetting(string key, T defaultValue)
        {
            this.key = key;
            this.defaultValue = defaultValue;
        }

        public T this[string printer]
        {
            get
            {
                string v = AxAccessibleImageCtrl.Read(printer, key);
                return v == null ? defaultValue : (T)Convert.ChangeType(typeof(T) == typeof(bool) ? (object)(v != "0") : v, typeof(T));
            }
            set
            {
                AxAccessibleImageCtrl.Write(printer, key, value is bool b ? (b ? "1" : "0") : Convert.ToString(value));
            }
        }
    }

    public class AxAccessibleImageCtrl : Control, ISupportInitialize
    {
        internal static string FilePath =>
            Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "DALNELIO", "PrinterBehavior.ini");

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public PrinterSetting<bool> UseMemDCForRendering { get; } = new PrinterSetting<bool>("UseMemDCForRendering", false);

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public PrinterSetting<bool> UseMemDCOnlyForAnnotatedImages { get; } = new PrinterSetting<bool>("UseMemDCOnlyForAnnotatedImages", false);

        /// <summary>Bits per pixel of the memory rendering.</summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public PrinterSetting<short> MemDCColorDepth { get; } = new PrinterSetting<short>("MemDCColorDepth", 24);

        static List<string> ReadLines() => File.Exists(FilePath) ? new List<string>(File.ReadAllLines(FilePath)) : new List<string>();

        /// <summary>The line of key in the printer's section (or -1), and the line after the section (-1 when missing).</summary>
        static int Find(List<string> lines, string printer, string key, out int sectionEnd)
        {
            bool inSection = false;
            sectionEnd = -1;
            for (int i = 0; i < lines.Count; i++)
            {
                string t = lines[i].Trim();
                if (t.StartsWith("[") && t.EndsWith("]"))
                {
                    if (inSection) return -1;
                    inSection = string.Equals(t.Substring(1, t.Length - 2), printer, StringComparison.OrdinalIgnoreCase);
                    if (inSection) sectionEnd = i + 1;
                    continue;
                }
                if (!inSection) continue;
                if (t.Length > 0) sectionEnd = i + 1;
                int eq = t.IndexOf('=');
                if (eq > 0 && string.Equals(t.Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase))
                    return i;
            }
            return -1;
        }

        internal static string Read(string printer, string key)
        {
            List<string> lines = ReadLines();
            int at = Find(lines, printer, key, out int end);
            return at < 0 ? null : lines[at].Substring(lines[at].IndexOf('=') + 1).Trim();
        }

        internal static void Write(string printer, string key, string value)
        {
            List<string> lines = ReadLines();
            int at = Find(lines, printer, key, out int end);
            string line = key + "=" + value;
            if (at >= 0) lines[at] = line;
            else if (end >= 0) lines.Insert(end, line);
            else
            {
                lines.Add("[" + printer + "]");
                lines.Add(line);
            }
            Directory.CreateDirectory(Path.GetDirectoryName(FilePath));
            File.WriteAllLines(FilePath, lines);
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
