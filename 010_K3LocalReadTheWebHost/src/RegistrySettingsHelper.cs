/*
 * Registers and unregisters browser native-messaging host entries under HKEY_LOCAL_MACHINE. Adding
 * writes each key's default value as a manifest file name joined to a given folder, and only in
 * the 64-bit view. Removing deletes the current and deprecated keys from both the 64-bit and
 * 32-bit views. Both methods return an empty string on success and an error message otherwise, and
 * they report any exception as a privilege message.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Microsoft.Win32;
using System.IO;

namespace K3LocalReadTheWebHost
{
    class RegistrySettingsHelper
    {
        /// <summary>
        /// Keys that are removed along with the current ones but are never added.
        /// </summary>
        private static readonly List<string> deprecatedKeys = new List<string>()
        {
            "Software\\Google\\Chrome\\NativeMessagingHosts\\com.belvitra.k3000.readtheweb"
        };

        /// <summary>
        /// Maps each registry subkey path to the manifest file name that becomes its default value
        /// once it is joined with a folder.
        /// </summary>
        private static readonly Dictionary<string, string> defaultRegistryKeys =
            new Dictionary<string, string>()
            {
                { "Software\\Google\\Chrome\\NativeMessagingHosts\\com.belvitra.k3000.readtheweb.2",
                    "com.belvitra.k3000.readtheweb.chrome.json" },
                {"Software\\Mozilla\\NativeMessagingHosts\\com.belvitra.k3000.readtheweb.2",
                    "com.belvitra.k3000.readtheweb.firefox.json" }
            };

        public static string RemoveReadTheWebRegistryKeys(List<string> keys = null)
        {
            if (keys == null)
            {
                // ToList builds a new list, so appending the deprecated keys leaves the shared
                // dictionary unchanged.
                keys = defaultRegistryKeys.Keys.ToList();
                keys.AddRange(deprecatedKeys);
            }

            try
            {
                // Both views are cleared so that entries under either one are removed; keys
                // missing from a view are skipped.
                RemoveKeysFromRegistryView(RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64), keys);
                RemoveKeysFromRegistryView(RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry32), keys);
            }
            // Getting a registry key with read/write permissions with a value set will fail on a low priviledged process.
            catch (Exception)
            {
                return "You must have adminstrator priviledges to remove registry keys.";
            }

            return string.Empty;
        }

        public static string AddReadTheWebRegistryKeys(string jsonFilePath, Dictionary<string, string> keys = null)
        {
            if (string.IsNullOrEmpty(jsonFilePath))
            {
                return "Empty JSON file path";
            }

            if (keys == null)
            {
                keys = defaultRegistryKeys;
            }

            // The keys are copied with ToList because assigning through the indexer while
            // enumerating the dictionary's own Keys would throw. Each value is rewritten in that
            // dictionary, for example folder C:\Host and
            // "com.belvitra.k3000.readtheweb.chrome.json" become
            // C:\Host\com.belvitra.k3000.readtheweb.chrome.json.
            foreach (var key in keys.Keys.ToList())
            {
                keys[key] = Path.Combine(jsonFilePath, keys[key]);
            }
            try
            {
                var registryView = RegistryKey.OpenBaseKey(RegistryHive.LocalMachine, RegistryView.Registry64);
                if (registryView == null)
                {
                    return "No x64 registry view found.";
                }
                AddKeysToRegistryView(registryView, keys);
            }
            // Getting a registry key with read/write permissions with a value set will fail on a low priviledged process.
            catch (Exception)
            {
                return "You must have adminstrator priviledges to add registry keys.";
            }

            return string.Empty;
        }

        private static void AddKeysToRegistryView(RegistryKey view, IDictionary<string, string> keys)
        {
            if (view == null || keys == null)
            {
                return;
            }

            foreach (var pair in keys)
            {
                var key = view.CreateSubKey(pair.Key);
                if (key != null)
                {
                    // An empty value name sets the key's default value, which holds the manifest
                    // path.
                    key.SetValue(string.Empty, pair.Value, RegistryValueKind.String);
                    key.Close();
                }
            }
        }

        private static void RemoveKeysFromRegistryView(RegistryKey view, IEnumerable<string> keys)
        {
            if (view == null || keys == null)
            {
                return;
            }

            foreach (var key in keys)
            {
                // The key is opened read-only just to test that it exists, then closed before the
                // delete so its handle is released.
                var subkey = view.OpenSubKey(key);
                if (subkey != null)
                {
                    subkey.Close();
                    view.DeleteSubKey(key);
                }
            }

            // Closes the view handle that the caller opened.
            view.Close();
        }
    }
}
