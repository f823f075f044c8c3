// Stands in for the Registry ActiveX control's wrapper (AxREGISTRYLib.AxRegistry): a plain Windows Forms control
// whose CU and LM keys, and the keys Open and Create give, are 030_REGISTRYLib keys over Microsoft.Win32.Registry.
using System;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.Win32;
using REGISTRYLib;

namespace AxREGISTRYLib
{
    public class AxRegistry : Control, ISupportInitialize
    {
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public key CU => new StandInKey(Microsoft.Win32.Registry.CurrentUser, "");

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public key LM => new StandInKey(Microsoft.Win32.Registry.LocalMachine, "");

        /// <summary>The existing subkey path of key, or Nothing.</summary>
        public object Open(object key, string path)
        {
            StandInKey k = ((StandInKey)key).Sub(path);
            using (RegistryKey rk = k.OpenKey(false))
                return rk == null ? null : k;
        }

        /// <summary>The subkey path of key, made when missing.</summary>
        public object Create(object key, string path)
        {
            StandInKey k = ((StandInKey)key).Sub(path);
            using (k.OpenKey(true)) { }
            return k;
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }
        public void EndInit() { }
    }

    /// <summary>A registry key by root and path; Value(name) is its string values (the default member).</summary>
    public sealed class StandInKey : key
    {
        readonly RegistryKey root;
        readonly string path;

        internal StandInKey(RegistryKey root, string path)
        {
            this.root = root;
            this.path = path;
        }

        internal StandInKey Sub(string sub) => new StandInKey(root, path.Length == 0 ? sub : path + "\\" + sub);

        /// <summary>The key, made when create is set and it is missing; Nothing when missing otherwise.</summary>
        internal RegistryKey OpenKey(bool create)
        {
            if (path.Length == 0) return root;
            return create ? root.CreateSubKey(path) : root.OpenSubKey(path, true);
        }

        object Get(string name)
        {
            using (RegistryKey rk = OpenKey(false))
                return rk?.GetValue(name);
        }

        void Set(string name, object value, RegistryValueKind kind)
        {
            using (RegistryKey rk = OpenKey(true))
                rk.SetValue(name, value, kind);
        }

        int IKey.this[string name]
        {
            get { return Convert.ToInt32(Get(name) ?? 0); }
            set { Set(name, value, RegistryValueKind.DWord); }
        }

        [IndexerName("Value")]
        public string this[string name]
        {
            get { return Convert.ToString(Get(name) ?? ""); }
            set { Set(name, value ?? "", RegistryValueKind.String); }
        }

        string IKey.get_Value(string name) => this[name];

        void IKey.set_Value(string name, string p1) => this[name] = p1;

        public object get_BinValue(string name) => Get(name);

        public void set_BinValue(string name, object p1) => Set(name, p1, RegistryValueKind.Binary);

        public bool Copy(object source) => throw new NotSupportedException("Copying keys is not used by the programs.");

        public int GetValueType(string name)
        {
            using (RegistryKey rk = OpenKey(false))
                return rk == null || rk.GetValue(name) == null ? 0 : (int)rk.GetValueKind(name);
        }

        public bool DeleteValue(string valueName)
        {
            using (RegistryKey rk = OpenKey(false))
            {
                if (rk?.GetValue(valueName) == null) return false;
                rk.DeleteValue(valueName);
                return true;
            }
        }

        public bool DeleteSubKey(string subKeyName)
        {
            using (RegistryKey rk = OpenKey(false))
            {
                if (rk == null) return false;
                try { rk.DeleteSubKeyTree(subKeyName); return true; }
                catch (ArgumentException) { return false; }
            }
        }
    }
}
