// Stands in for the DirectoryManager ActiveX control's wrapper (AxDIRECTORYMANAGERLib.AxDirectoryManager): a plain
// Windows Forms control naming real folders under the user's home (the settings folder, the documents folder and
// a Windows folder, made when missing) and deleting files and folders.
using System;
using System.ComponentModel;
using System.IO;
using System.Windows.Forms;

namespace AxDIRECTORYMANAGERLib
{
    public class AxDirectoryManager : Control, ISupportInitialize
    {
        static string Folder(string path)
        {
            Directory.CreateDirectory(path);
            return path;
        }

        static string Home => Environment.GetFolderPath(Environment.SpecialFolder.UserProfile);

        /// <summary>Where programs keep their settings, each in its own subfolder.</summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public string SettingsDirectory => Folder(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData));

        /// <summary>Where the user's documents go.</summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public string DocumentDirectory => Folder(Path.Combine(Home, "Documents"));

        /// <summary>The Windows folder, as the Windows API stand-in (GetWindowsDirectoryA) names it.</summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public string WindowsDirectory => Folder(Path.Combine(Home, "Windows"));

        /// <summary>Deletes the file, or the folder with all it holds; False when there is none or it fails.</summary>
        public bool Delete(string path)
        {
            path = path.Replace('\\', Path.DirectorySeparatorChar);
            try
            {
                if (File.Exists(path)) File.Delete(path);
                else if (Directory.Exists(path)) Directory.Delete(path, true);
                else return false;
                return true;
            }
            catch (IOException) { return false; }
            catch (UnauthorizedAccessException) { return false; }
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
