// Stands in for the interop declarations of the licence key (gatekeeper) control's type library (GATEKEEPERLib), which no part holds.
// Only what the wrapper 044_AxGATEKEEPERLib forwards is declared. The type library's IIDs and its method
// DispIds are not in the files: the IID below and the method DispIds (numbered in the wrapper's
// order, around the property DispIds the wrapper gives) are this stand-in's own; the interface is
// dispatch-only, so member order does not matter.
namespace GATEKEEPERLib
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("96B15DAA-39BB-42A7-B35B-8C2118DA83DA"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IGatekeeperControl
    {

        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetProductName();

        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int GetKeyCount();

        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int TakeKeyFromFloppy([MarshalAs(UnmanagedType.BStr)] string sProductName, int nCount);

        [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int MoveKeyToFloppy([MarshalAs(UnmanagedType.BStr)] string sProductName, int nCount);

        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int GetMaxKeyCount();

        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int GetInstalledKeyCount([MarshalAs(UnmanagedType.BStr)] string sProductName);

        [DispId(7), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int CheckFloppyDriveStatus();

        [DispId(8), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int GetMagicNumber();

        [DispId(9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int DestroyInstalledKeys([MarshalAs(UnmanagedType.BStr)] string sProductName);

        [DispId(10), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int SaveCheckedOutNetLicense([MarshalAs(UnmanagedType.BStr)] string sUserName, int nLicType, [MarshalAs(UnmanagedType.BStr)] string sOutDate, [MarshalAs(UnmanagedType.BStr)] string sOutTime, [MarshalAs(UnmanagedType.BStr)] string sExpDate, [MarshalAs(UnmanagedType.BStr)] string sExpTime);

        [DispId(11), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetCheckedOutNetLicense();

        [DispId(12), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int RemoveCheckedOutNetLicense();

        [DispId(13), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int ServerLicensesValid();

        [DispId(14), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int ExpireCheckedOutNetLicense();

        [DispId(15), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int IsCheckedOutNetLicenseExpired();

        [DispId(16), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int ClientCCExists();

        [DispId(17), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int ClientCCValid();

        [DispId(18), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetClientCC();

        [DispId(19), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int SetClientCC([MarshalAs(UnmanagedType.BStr)] string sNewData);

        [DispId(20), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int ClearClientCC();

        [DispId(21), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GenerateReturnCode([MarshalAs(UnmanagedType.BStr)] string sSystemCode, [MarshalAs(UnmanagedType.BStr)] string sUserName, int nLicType, [MarshalAs(UnmanagedType.BStr)] string sOutDate, [MarshalAs(UnmanagedType.BStr)] string sOutTime, [MarshalAs(UnmanagedType.BStr)] string sExpDate, [MarshalAs(UnmanagedType.BStr)] string sExpTime, [MarshalAs(UnmanagedType.BStr)] string sTermCode);

        [DispId(22), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ValidateLTGCode([MarshalAs(UnmanagedType.BStr)] string sInCode);

        [DispId(23), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string ValidateReturnCode([MarshalAs(UnmanagedType.BStr)] string sInCode);

        [DispId(24), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int SaveCheckedOutNetLicenseEx([MarshalAs(UnmanagedType.BStr)] string sUserName, int nLicType, [MarshalAs(UnmanagedType.BStr)] string sOutDate, [MarshalAs(UnmanagedType.BStr)] string sOutTime, [MarshalAs(UnmanagedType.BStr)] string sExpDate, [MarshalAs(UnmanagedType.BStr)] string sExpTime, [MarshalAs(UnmanagedType.BStr)] string sTermCode);

        [DispId(25), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int GetKeyCountEx([MarshalAs(UnmanagedType.BStr)] string sProductName);

        [DispId(26), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int GetMaxKeyCountEx([MarshalAs(UnmanagedType.BStr)] string sProductName);

        [DispId(27), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetLDC();

        [DispId(28), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SaveLDC([MarshalAs(UnmanagedType.BStr)] string strLDC);

        [DispId(29), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int TakeStandaloneKeyFromFloppy([MarshalAs(UnmanagedType.BStr)] string sProductName, int nCount);

        [DispId(30), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int GetKeyCountFromKeyInfoEx([MarshalAs(UnmanagedType.BStr)] string sProductName, [MarshalAs(UnmanagedType.BStr)] string sEncryptedKeyInfo);

        [DispId(31), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int GetMaxKeyCountFromKeyInfoEx([MarshalAs(UnmanagedType.BStr)] string sProductName, [MarshalAs(UnmanagedType.BStr)] string sEncryptedKeyInfo);
    }
}
