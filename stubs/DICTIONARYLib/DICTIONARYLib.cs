// Stands in for the interop declarations of the dictionary control's type library (DICTIONARYLib), which no part holds.
// Only what the wrapper 086_AxDICTIONARYLib forwards is declared. The type library's IIDs and its method
// DispIds are not in the files: the IID below and the method DispIds (numbered in the wrapper's
// order, around the property DispIds the wrapper gives) are this stand-in's own; the interface is
// dispatch-only, so member order does not matter.
namespace DICTIONARYLib
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("CA3B43AE-4E0A-4FDE-B66D-47FB5CD7DD85"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IDictCtrl
    {
        [DispId(1)]
        Dict AHD { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(1)] get; }

        [DispId(2)]
        Dict Roget { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(2)] get; }

        [DispId(3)]
        Dict Child { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(3)] get; }

        [DispId(4)]
        Dict COD { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(4)] get; }

        [DispId(5)]
        Dict COT { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(5)] get; }

        [DispId(6)]
        Dict AHDCollegeWriters { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [DispId(6)] get; }
    }

    /// <summary>
    /// One dictionary the control exposes; nothing in the repo calls a member on it, so none is
    /// declared.
    /// </summary>
    [ComImport, Guid("88509FE0-D1C8-408A-A71E-5255B810711E"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface Dict
    {
    }
}
