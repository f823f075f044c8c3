using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.IO;
using System.Windows.Forms;
using System.Xml;
using Microsoft.Win32;

namespace BabelizeCS
{
    /// <summary>
    /// The program's message catalogue and UI bounds, read from the files of one localized folder.
    /// Messages: one "number=text" line each (UTF-8); blank lines and lines starting with ';' are skipped.
    /// UI bounds: &lt;UIBounds&gt;&lt;Bounds Form="frm" Control="name" Left="" Top="" Width="" Height=""/&gt;...&lt;/UIBounds&gt;;
    /// an attribute left out keeps the control's own value.
    /// </summary>
    public class BabelizeCS
    {
        /// <summary>Folder used when the registry names none.</summary>
        public const string DefaultLocalizationFolder = "English";
        /// <summary>Value under HKCU\Software\DALNELIO\&lt;app name&gt; that names the localized folder.</summary>
        public const string LocalizationFolderValue = "LocalizationFolder";

        private readonly Dictionary<int, string> messages = new Dictionary<int, string>();
        private readonly List<string[]> bounds = new List<string[]>();

        public string GetLocalizationShortFolderNameFromRegistry(string appName)
        {
            string folder = null;
            try
            {
                using (RegistryKey key = Registry.CurrentUser.OpenSubKey(@"Software\DALNELIO\" + appName))
                    if (key != null) folder = key.GetValue(LocalizationFolderValue) as string;
            }
            catch (Exception) { }
            return string.IsNullOrEmpty(folder) ? DefaultLocalizationFolder : folder;
        }

        /// <summary>Loads (adds to) the catalogue; lines it cannot read are listed in errors, one per line.</summary>
        public bool loadMessages(string fileName, ref string errors)
        {
            int lineNo = 0;
            foreach (string line in File.ReadAllLines(fileName))
            {
                lineNo++;
                if (line.Trim().Length == 0 || line.StartsWith(";")) continue;
                int eq = line.IndexOf('=');
                int num;
                if (eq < 1 || !int.TryParse(line.Substring(0, eq).Trim(), NumberStyles.Integer, CultureInfo.InvariantCulture, out num))
                {
                    errors += fileName + "(" + lineNo + "): not a \"number=text\" line" + Environment.NewLine;
                    continue;
                }
                messages[num] = line.Substring(eq + 1);
            }
            return errors == null || errors.Length == 0;
        }

        public void loadUIBounds(string fileName)
        {
            XmlDocument doc = new XmlDocument();
            doc.Load(fileName);
            foreach (XmlElement e in doc.SelectNodes("/UIBounds/Bounds"))
                bounds.Add(new[] { e.GetAttribute("Form"), e.GetAttribute("Control"), e.GetAttribute("Left"),
                    e.GetAttribute("Top"), e.GetAttribute("Width"), e.GetAttribute("Height") });
        }

        /// <summary>The text of message n, or "" when the catalogue has none.</summary>
        public string getMessage(int n)
        {
            string text;
            return messages.TryGetValue(n, out text) ? text : string.Empty;
        }

        public void InjectBoundsIntoWinForm(Form form)
        {
            foreach (string[] b in bounds)
            {
                if (b[0] != form.Name) continue;
                Control c = form;
                if (b[1].Length > 0)
                {
                    Control[] found = form.Controls.Find(b[1], true);
                    if (found.Length == 0) continue;
                    c = found[0];
                }
                Rectangle r = c.Bounds;
                c.Bounds = new Rectangle(Value(b[2], r.X), Value(b[3], r.Y), Value(b[4], r.Width), Value(b[5], r.Height));
            }
        }

        private static int Value(string text, int current)
        {
            return text.Length == 0 ? current : int.Parse(text, CultureInfo.InvariantCulture);
        }
    }
}
