/*
 * Declares the managed view of a COM scanning control: a dispatch interface of commands, a
 * dispatch interface of events the control raises, a creatable class whose extern methods forward
 * to the COM object, and two enums. Every call is routed by its DispId through IDispatch, so the
 * ids on _DTWAINInterface and on TWAINInterfaceClass must stay identical. The class names
 * _DTWAINInterfaceEvents as its COM source interface, which is how handlers get hooked to the
 * control's events.
 */
namespace TWAININTERFACELib
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("5DD3CAE1-FB6A-11CF-9C96-444553540000"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FHidden)]
    public partial interface _DTWAINInterface
    {
        /// <summary>
        /// Members are matched to the COM object by DispId, not by name or declaration order, so
        /// renaming a method here leaves calls working, while changing an id sends the call to a
        /// different member.
        /// </summary>
        [DispId(12), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Acquire();
        [DispId(13), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void StopScan();
        [DispId(14), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void GenerateTempFileName();
        [DispId(15), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SetImageFilter([MarshalAs(UnmanagedType.IDispatch)] object filter);
        [DispId(0x10), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ClearImageFilter();
        [DispId(30), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int GetOverrideValue([MarshalAs(UnmanagedType.BStr)] string scanner, [MarshalAs(UnmanagedType.BStr)] string key, int defaultValue);
        [DispId(0x1f), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SetOverrideValue([MarshalAs(UnmanagedType.BStr)] string scanner, [MarshalAs(UnmanagedType.BStr)] string key, int value);
        [DispId(0x20), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object GetImageFilter();
        [DispId(0x21), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void DropScan();
        /// <summary>
        /// SpecialName marks this as the accessor of an indexed property, so C# code calls it as a
        /// method taking a short index; the BSTR result arrives as a managed string.
        /// </summary>
        [DispId(0x24), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_Sources2(short index);
        [DispId(0x27), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void UseAsObject();
        /// <summary>
        /// The only negative DispId in the interface, repeated exactly on the class.
        /// </summary>
        [DispId(-552), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AboutBox();
    }

    /// <summary>
    /// The control calls these methods on each connected sink, so ids 1 through 9 must match the
    /// ones it fires.
    /// </summary>
    [ComImport, Guid("5DD3CAE2-FB6A-11CF-9C96-444553540000"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _DTWAINInterfaceEvents
    {
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ScanPercentDone(int percentDone);
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ScanStarted();
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ScanDone();
        [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ScanCanceled();
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ScanFailed();
        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void InitializationDone();
        /// <summary>
        /// picturePtr arrives as a 32-bit int; doNotDelete is passed by reference so a sink can
        /// write a value back to the control when the call returns.
        /// </summary>
        [DispId(7), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ScannedPicture(int picturePtr, ref int doNotDelete);
        [DispId(8), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void TransferReady();
        /// <summary>
        /// The int the control sends is converted to enumLaunchType with no check against its named
        /// values.
        /// </summary>
        [DispId(9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void ScannerButtonPressed(enumLaunchType launchType);
    }

    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("5DD3CAE3-FB6A-11CF-9C96-444553540000"), TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl), ComSourceInterfaces("TWAININTERFACELib._DTWAINInterfaceEvents\0\0")]
    public partial class TWAINInterfaceClass : _DTWAINInterface, TWAINInterface, _DTWAINInterfaceEvents_Event
    {
        /// <summary>
        /// Each extern method carries the same DispId as its twin on _DTWAINInterface, and the
        /// runtime forwards the call to the COM object, so the two lists must change together or
        /// they invoke different members.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(12)]
        public virtual extern void Acquire();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(13)]
        public virtual extern void StopScan();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(14)]
        public virtual extern void GenerateTempFileName();
        [DispId(15), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetImageFilter([MarshalAs(UnmanagedType.IDispatch)] object filter);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x10)]
        public virtual extern void ClearImageFilter();
        [DispId(30), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetOverrideValue([MarshalAs(UnmanagedType.BStr)] string scanner, [MarshalAs(UnmanagedType.BStr)] string key, int defaultValue);
        [DispId(0x1f), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetOverrideValue([MarshalAs(UnmanagedType.BStr)] string scanner, [MarshalAs(UnmanagedType.BStr)] string key, int value);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x20)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object GetImageFilter();
        [DispId(0x21), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void DropScan();
        [DispId(0x24), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_Sources2(short index);
        [DispId(0x27), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void UseAsObject();
        [DispId(-552), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void AboutBox();
    }

    /// <summary>
    /// Members are not in numeric order: 0 through 4 are contiguous and 100 stands apart, and
    /// casting any other int to this type still succeeds, yielding a value with no name.
    /// </summary>
    public enum enumLaunchType
    {
        NotSTI = 0,
        STIScanAndFaxCommand = 3,
        STIScanAndPrintCommand = 2,
        STIScanCommand = 1,
        STIDeviceConnectedCommand = 4,
        STIUnknownCommand = 100,
        // The names the scan test's button dialog uses for the three launch commands.
        TI_SCAN = STIScanCommand,
        TI_PRINT = STIScanAndPrintCommand,
        TI_FAX = STIScanAndFaxCommand
    }

    public enum enumPixelType
    {
        /// <summary>
        /// Explicit values keep BW, Gray256 and TrueColor at 0, 1 and 2 whatever order the members
        /// are listed in.
        /// </summary>
        BW = 0,
        Gray256 = 1,
        TrueColor = 2
    }
}
