/*
 * Declares the creatable COM class that managed code uses to read, write and delete named values
 * grouped by section. Each method is an extern InternalCall with no managed body, so the runtime
 * forwards each call to the underlying COM object. The class implements both the dispatch
 * interface and the event interface, and its DispIds 2, 3 and 4 line up with the matching members
 * of _DPreferenceFileManager.
 */
namespace PREFERENCEFILEMANAGERLib
{
    /// <summary>
    /// ComSourceInterfaces names the events source interface in a string list ended by null
    /// characters. The TypeLibType flags mark the class as creatable, licensed and a control.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.ComSourceInterfaces("PREFERENCEFILEMANAGERLib._DPreferenceFileManagerEvents\0\0")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(
        System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate |
        System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed |
        System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    [System.Runtime.InteropServices.Guid("B8B1D829-D67D-44DA-B48D-3B2A6C78383F")]
    public class PreferenceFileManagerClass : PREFERENCEFILEMANAGERLib._DPreferenceFileManager, PREFERENCEFILEMANAGERLib.PreferenceFileManager, PREFERENCEFILEMANAGERLib._DPreferenceFileManagerEvents_Event
    {
        /// <summary>
        /// Passes section, value name and new value to the COM object as BSTRs and returns its bool
        /// result. PreserveSig keeps the signature exactly as declared.
        /// </summary>
        [System.Runtime.InteropServices.DispId(2)]
        [System.Runtime.CompilerServices.MethodImpl(
            (System.Runtime.CompilerServices.MethodImplOptions.InternalCall |
                System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        public virtual extern bool SetValue([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string SectionName, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ValueName, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string NewValue);

        /// <summary>
        /// Returns the stored string for the section and value name as a BSTR. DefaultValue is
        /// handed to the COM object along with the other arguments.
        /// </summary>
        [System.Runtime.InteropServices.DispId(3)]
        [System.Runtime.CompilerServices.MethodImpl(
            (System.Runtime.CompilerServices.MethodImplOptions.InternalCall |
                System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetValue([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string SectionName, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ValueName, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string DefaultValue);

        /// <summary>
        /// Takes only the section and value name and returns nothing, so a caller cannot learn from
        /// the return value whether anything was removed.
        /// </summary>
        [System.Runtime.InteropServices.DispId(4)]
        [System.Runtime.CompilerServices.MethodImpl(
            (System.Runtime.CompilerServices.MethodImplOptions.InternalCall |
                System.Runtime.CompilerServices.MethodImplOptions.PreserveSig))]
        public virtual extern void DeleteValue([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string SectionName, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ValueName);
    }
}
