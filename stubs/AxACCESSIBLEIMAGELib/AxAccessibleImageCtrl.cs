// Stands in for the AccessibleImage ActiveX control's wrapper (AxACCESSIBLEIMAGELib.AxAccessibleImageCtrl): a plain
// Windows Forms control with the per-printer rendering settings, read and written in VB's parameterized form
// (UseMemDCForRendering(printer) = ...), kept in DALNELIO\PrinterBehavior.ini under the common application data
// folder, one section per printer.
using System;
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

        // The file is read and written through the project's own INI class (072).
        internal static string Read(string printer, string key)
        {
            string value = new IniFileIO.IniFileIO { IniFileName = FilePath }.GetProfileItem(printer, key);
            return string.IsNullOrEmpty(value) ? null : value;
        }

        internal static void Write(string printer, string key, string value)
        {
            Directory.CreateDirectory(Path.GetDirectoryName(FilePath));
            new IniFileIO.IniFileIO { IniFileName = FilePath }.SetProfileItem(printer, key, value);
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
