/*
 * Exposes a COM-creatable control as a managed class. Creating SC_MVCam1Class makes the runtime
 * instantiate the COM object named by the Guid, and each extern method forwards its call into that
 * object instead of running managed code. The class implements _DSC_MVCam1 and SC_MVCam1 with
 * these members. It also implements _DSC_MVCam1Events_Event, so handlers for the event interface
 * listed in ComSourceInterfaces can be attached as .NET events; that string is a null-separated
 * list ending in two nulls. Results come back either as int return values or through ref
 * arguments, which the runtime copies back to the caller after each call.
 */
namespace SC_MVCAM1Lib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("SC_MVCAM1Lib._DSC_MVCam1Events\0\0"), Guid("C237BBC6-2FB2-445E-A9DB-B40D2BCAD38A"), TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    public partial class SC_MVCam1Class : _DSC_MVCam1, SC_MVCam1, _DSC_MVCam1Events_Event
    {
        /// <summary>
        /// Each member below pairs a DispId with extern and InternalCall, so it has no managed body
        /// and the runtime routes the call to the COM object. Calls made through IDispatch choose
        /// the member by this number, not by its name, so each number must stay as the COM object
        /// defines it.
        /// </summary>
        [DispId(1), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void StartLive();
        [DispId(2), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void StopLive();
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int InitCamera();
        /// <summary>
        /// FileName is marshaled as a BSTR passed by reference. The COM side receives the caller's
        /// text and may return a different string, which then replaces the caller's variable.
        /// </summary>
        [DispId(4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetLastFrame([MarshalAs(UnmanagedType.BStr)] ref string FileName);
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetBrightness(int brightness);
        [DispId(6), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetBrightness();
        [DispId(7), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetStatus();
        [DispId(8), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetSerialNumber();
        [DispId(9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void ExitControl();
        [DispId(10), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void EnableAutoLaser(int autoLED);
        [DispId(11), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void LaserSwitch(int state);
        [DispId(12), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetColorMode(int colormode);
        [DispId(13), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetShutterWidth();
        [DispId(14), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetShutterWidth(short value);
        [DispId(15), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetImageHeight(int nNewValue);
        /// <summary>
        /// The DispIds switch between decimal and hexadecimal notation but stay consecutive: 0x10
        /// is 16 and follows 15 above, and the 20 below follows 0x13, which is 19.
        /// </summary>
        [DispId(0x10), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetImageWidth(int nNewValue);
        [DispId(0x11), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetImageWidth();
        [DispId(0x12), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetImageHeight();
        [DispId(0x13), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetConnectionStatus();
        [DispId(20), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void PauseStream();
        [DispId(0x15), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void ProceedStream();
        [DispId(0x16), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetLensZoom(int value);
        [DispId(0x17), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int SetSaveDPI(int SaveDPI);
        [DispId(0x18), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int SetSaveColorMode(int SaveColorMode);
        [DispId(0x19), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int SetSaveAddParam(int SetSaveAddParam);
        /// <summary>
        /// Uses the same by-reference BSTR FileName as GetLastFrame and adds AddParam, an int
        /// passed by value.
        /// </summary>
        [DispId(0x1a), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetLastFrameExt([MarshalAs(UnmanagedType.BStr)] ref string FileName, int AddParam);
        [DispId(0x1b), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void pubFireNotifyImageReady([MarshalAs(UnmanagedType.BStr)] ref string FileName);
        [DispId(0x1c), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetAutoBrightnessSteadyState();
        [DispId(0x1d), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int CalibrateCam();
        [DispId(30), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetCalibrateAssistStatus();
        [DispId(0x1f), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int SetSelection(int Left, int Right, int Top, int Bottom);
        /// <summary>
        /// Index is passed by value, and the four bounds are passed by reference so the callee can
        /// write into the caller's variables. C# requires each ref argument to be definitely
        /// assigned first, so callers pass initialized locals.
        /// </summary>
        [DispId(0x20), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetSelection(int Index, ref int Left, ref int Right, ref int Top, ref int Bottom);
        [DispId(0x21), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetAnimation(int AnimationTime, int AnimationDirection);
        [DispId(0x22), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetMemoryBitmap(ref int ptrMemBitmap);
        [DispId(0x23), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetAutoDetection(int status);
        [DispId(0x24), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetAutoDetection();
        [DispId(0x25), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void GetAutoSelection(ref int status, ref double Angle, ref int FourPoints);
        [DispId(0x26), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void PerformReset();
        [DispId(0x27), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetContrast(int value);
        [DispId(40), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetContrast();
        [DispId(0x29), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void InitCameraExt([MarshalAs(UnmanagedType.BStr)] ref string LicenceName, [MarshalAs(UnmanagedType.BStr)] ref string LicenceNumber);
        [DispId(0x2a), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetLightProfile(int iLightProfile);
        [DispId(0x2b), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void GetAutoSelection2(ref int status, ref double Angle, ref int p1x, ref int p1y, ref int p2x, ref int p2y, ref int p3x, ref int p3y, ref int p4x, ref int p4y);
        [DispId(0x2c), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int RegisterUserLicence([MarshalAs(UnmanagedType.BStr)] ref string UserLicence);
        [DispId(0x2d), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetSerialNum();
        [DispId(0x2e), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int SetAutoDetectionPauseObj(int width, int height, int tolerance);
        [DispId(0x2f), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void GetServiceStatus(ref int nInstances, ref int ConnectionStatus, ref int ButtonStatus, ref int StreamRunning, ref int FrameCounter, ref int BadFrameCounter);
        [DispId(0x30), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetSpecialFeatures(int Index, int value);
        [DispId(0x31), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void LEDSwitch(int state);
        [DispId(0x32), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetLaserStatus();
        [DispId(0x33), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetLEDStatus();
        [DispId(0x34), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void GetCameraDetails(ref int P_ID, ref int Firmware, ref int Serialnumber);
        [DispId(0x35), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SetAutoDetectionSensibility(int RepeatingFrames);
        [DispId(0x36), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetAutoDetectionSensibility();
        [DispId(0x37), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetSerialNumberString([MarshalAs(UnmanagedType.Struct)] ref object pvSerialNumberString);
    }
}
