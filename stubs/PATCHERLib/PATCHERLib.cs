// Stands in for the interop declarations of the patcher control's type library (PATCHERLib,
// hosted by Patcher.dll), which no part holds. Only the members that 067 AxPatcherCtrl and the
// patcher program call are declared. The type library's IIDs and the DispIds other than
// InstalledPatchIDs (4, given by the wrapper) are not known here: the values below are this
// stand-in's own, and the interfaces are dispatch-only, so member order does not matter.
namespace PATCHERLib
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("39A79806-CAB8-4A73-9108-A3D9A8E26FB6"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IPatcherCtrl
    {
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void MoveFile([MarshalAs(UnmanagedType.BStr)] string existing, [MarshalAs(UnmanagedType.BStr)] string destination);

        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DeleteFile([MarshalAs(UnmanagedType.BStr)] string filename);

        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int CompareFileVersions([MarshalAs(UnmanagedType.BStr)] string file1, [MarshalAs(UnmanagedType.BStr)] string file2);

        [DispId(4)]
        PatchIDs InstalledPatchIDs { [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void GetPatchControlMutex();
    }

    /// <summary>
    /// The list of installed patch ids the control keeps; the patcher adds the id of each patch
    /// it installs.
    /// </summary>
    [ComImport, Guid("E368BED8-A81F-46FF-8876-837D5E5FC99F"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface PatchIDs
    {
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Add([MarshalAs(UnmanagedType.BStr)] string patchID);
    }
}
