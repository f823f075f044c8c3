// Stands in for the PreferenceFileManager ActiveX control's wrapper (AxPREFERENCEFILEMANAGERLib.AxPreferenceFileManager):
// a plain Windows Forms control reading and writing values by section and name in the INI-style file PrefFileName.
using System;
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

        // The file is read and written through the project's own INI class (072).
        IniFileIO.IniFileIO Ini => new IniFileIO.IniFileIO { IniFileName = FilePath };

        /// <summary>The value of name in section, or defaultValue when the file, section or name is missing.</summary>
        public string GetValue(string section, string name, string defaultValue)
        {
            string value = Ini.GetProfileItem(section, name);
            return string.IsNullOrEmpty(value) ? defaultValue : value;
        }

        /// <summary>Sets name in section to value, adding the section or the name when missing.</summary>
        public void SetValue(string section, string name, string value)
        {
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(FilePath)));
            Ini.SetProfileItem(section, name, value);
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
