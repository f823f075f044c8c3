/*
 * Declares the managed binding to a COM camera control's late-bound interfaces. It has one
 * dispatch interface of commands and queries the program calls, one dispatch interface of
 * callbacks the control makes, and one delegate per callback with the same parameter list. Every
 * member is reached through IDispatch and matched by its DispId, so the ids, the interface GUIDs
 * and the parameter types must agree with the control's registered type library, while declaration
 * order carries no meaning. Strings cross as BSTRs, ref parameters let the control write results
 * back into the caller's variables, and one parameter travels as a VARIANT. Warning 1591 is
 * switched off around these declarations because the public members carry no XML documentation.
 */
#pragma warning disable 1591

namespace SC_MVCAM1Lib
{
    /// <summary>
    /// TypeLibType 4112 is the TypeLibTypeFlags combination FDispatchable plus FHidden, and
    /// InterfaceType 2 is ComInterfaceType.InterfaceIsIDispatch. Casting the control's COM object
    /// to this interface therefore performs QueryInterface with the Guid below, and every member
    /// call becomes an IDispatch invocation. A changed Guid or interface type fails only at run
    /// time, never at compile time.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibType((System.Int16)(4112))]
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.Guid("06ED2704-783A-4F96-BA4B-31D6FA0142A3")]
    [System.Runtime.InteropServices.InterfaceType((System.Int16)2)]
    public interface _DSC_MVCam1
    {
        /// <summary>
        /// Each member pairs a DispId with InternalCall, which leaves the body to the runtime's COM
        /// call stub. The number, not the method's name or position, selects the control's member,
        /// so editing an id reaches a different member of the control even though the managed call
        /// site is unchanged.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void StartLive();
        
        [System.Runtime.InteropServices.DispId(2)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void StopLive();
        
        /// <summary>
        /// InitCamera takes no arguments and returns an int, whereas InitCameraExt with DispId 41
        /// takes two strings and returns nothing, so switching a caller from one to the other loses
        /// that result value.
        /// </summary>
        [System.Runtime.InteropServices.DispId(3)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int InitCamera();
        
        /// <summary>
        /// FileName is marshalled as a BSTR in both directions: the caller's string is copied into
        /// a BSTR for the call, and whatever string the control leaves there replaces the caller's
        /// variable afterwards. Because it is ref, the argument must be an assignable, initialised
        /// variable, not a literal; a null string goes out as a null BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispId(4)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int GetLastFrame([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string FileName);
        
        [System.Runtime.InteropServices.DispId(5)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void SetBrightness(int brightness);
        
        [System.Runtime.InteropServices.DispId(6)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int GetBrightness();
        
        [System.Runtime.InteropServices.DispId(7)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int GetStatus();
        
        /// <summary>
        /// The BSTR result is converted to a managed string by the interop layer. DispId 45 returns
        /// an int and DispId 55 fills a VARIANT, so the three serial-number members are not
        /// interchangeable in type.
        /// </summary>
        [System.Runtime.InteropServices.DispId(8)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.InteropServices.PreserveSig()]
        string GetSerialNumber();
        
        [System.Runtime.InteropServices.DispId(9)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void ExitControl();
        
        [System.Runtime.InteropServices.DispId(10)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void EnableAutoLaser(int autoLED);
        
        [System.Runtime.InteropServices.DispId(11)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void LaserSwitch(int state);
        
        [System.Runtime.InteropServices.DispId(12)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void SetColorMode(int colormode);
        
        [System.Runtime.InteropServices.DispId(13)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int GetShutterWidth();
        
        /// <summary>
        /// The setter takes a 16-bit short although GetShutterWidth returns an int, so a value read
        /// back can lie outside what can be written. For example, 40000 fits the int but needs an
        /// explicit cast, which in an unchecked context wraps it to -25536, before it can be passed
        /// here.
        /// </summary>
        [System.Runtime.InteropServices.DispId(14)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void SetShutterWidth(short value);
        
        /// <summary>
        /// Setter and getter ids do not pair in the same order: 15 sets height and 16 sets width,
        /// while 17 reads width and 18 reads height. Copying an id from the neighbouring pair would
        /// therefore swap the two dimensions.
        /// </summary>
        [System.Runtime.InteropServices.DispId(15)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void SetImageHeight(int nNewValue);
        
        [System.Runtime.InteropServices.DispId(16)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void SetImageWidth(int nNewValue);
        
        [System.Runtime.InteropServices.DispId(17)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int GetImageWidth();
        
        [System.Runtime.InteropServices.DispId(18)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int GetImageHeight();
        
        [System.Runtime.InteropServices.DispId(19)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int GetConnectionStatus();
        
        [System.Runtime.InteropServices.DispId(20)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void PauseStream();
        
        [System.Runtime.InteropServices.DispId(21)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void ProceedStream();
        
        [System.Runtime.InteropServices.DispId(22)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void SetLensZoom(int value);
        
        [System.Runtime.InteropServices.DispId(23)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int SetSaveDPI(int SaveDPI);
        
        [System.Runtime.InteropServices.DispId(24)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int SetSaveColorMode(int SaveColorMode);
        
        [System.Runtime.InteropServices.DispId(25)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int SetSaveAddParam(int SetSaveAddParam);
        
        /// <summary>
        /// FileName gets the same in-and-out BSTR handling as in GetLastFrame; AddParam is an extra
        /// int passed by value.
        /// </summary>
        [System.Runtime.InteropServices.DispId(26)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int GetLastFrameExt([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string FileName, int AddParam);
        
        /// <summary>
        /// Takes the same ref BSTR argument as the NotifyImageReady callback with DispId 7 on the
        /// events interface, and returns nothing.
        /// </summary>
        [System.Runtime.InteropServices.DispId(27)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void pubFireNotifyImageReady([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string FileName);
        
        [System.Runtime.InteropServices.DispId(28)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int GetAutoBrightnessSteadyState();
        
        [System.Runtime.InteropServices.DispId(29)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int CalibrateCam();
        
        [System.Runtime.InteropServices.DispId(30)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int GetCalibrateAssistStatus();
        
        /// <summary>
        /// Parameter order is Left, Right, Top, Bottom, not the Left, Top, Right, Bottom of a Win32
        /// RECT. A region spanning x 10 to 200 and y 20 to 150 is therefore passed as (10, 200, 20,
        /// 150); swapping to RECT order would send 20 as Right.
        /// </summary>
        [System.Runtime.InteropServices.DispId(31)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int SetSelection(int Left, int Right, int Top, int Bottom);
        
        /// <summary>
        /// Index goes in by value, and the four ref ints receive the edges in the same Left, Right,
        /// Top, Bottom order as SetSelection. C# demands that each ref variable be assigned before
        /// the call, so callers typically initialise them to 0.
        /// </summary>
        [System.Runtime.InteropServices.DispId(32)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int GetSelection(int Index, ref int Left, ref int Right, ref int Top, ref int Bottom);
        
        [System.Runtime.InteropServices.DispId(33)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void SetAnimation(int AnimationTime, int AnimationDirection);
        
        /// <summary>
        /// The int is passed by reference, so the control receives the address of the caller's
        /// 32-bit variable rather than its value and may read or overwrite it during the call.
        /// </summary>
        [System.Runtime.InteropServices.DispId(34)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void SetMemoryBitmap(ref int ptrMemBitmap);
        
        [System.Runtime.InteropServices.DispId(35)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void SetAutoDetection(int status);
        
        [System.Runtime.InteropServices.DispId(36)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int GetAutoDetection();
        
        /// <summary>
        /// All three arguments are by reference, including a double, and each must be an
        /// initialised variable whose contents the control may replace.
        /// </summary>
        [System.Runtime.InteropServices.DispId(37)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void GetAutoSelection(ref int status, ref double Angle, ref int FourPoints);
        
        [System.Runtime.InteropServices.DispId(38)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void PerformReset();
        
        [System.Runtime.InteropServices.DispId(39)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void SetContrast(int value);
        
        [System.Runtime.InteropServices.DispId(40)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int GetContrast();
        
        /// <summary>
        /// Both strings are BSTRs passed by reference, so each argument needs its own assignable
        /// variable and may come back changed.
        /// </summary>
        [System.Runtime.InteropServices.DispId(41)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void InitCameraExt([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string LicenceName, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string LicenceNumber);
        
        [System.Runtime.InteropServices.DispId(42)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void SetLightProfile(int iLightProfile);
        
        /// <summary>
        /// The ten ref arguments come back as status, Angle, then four points as x,y pairs in the
        /// order p1 to p4. A caller building a polygon reads p1x,p1y first and p4x,p4y last.
        /// </summary>
        [System.Runtime.InteropServices.DispId(43)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void GetAutoSelection2(ref int status, ref double Angle, ref int p1x, ref int p1y, ref int p2x, ref int p2y, ref int p3x, ref int p3y, ref int p4x, ref int p4y);
        
        /// <summary>
        /// The string goes out as a BSTR by reference like FileName in GetLastFrame; the int result
        /// is returned directly.
        /// </summary>
        [System.Runtime.InteropServices.DispId(44)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int RegisterUserLicence([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string UserLicence);
        
        [System.Runtime.InteropServices.DispId(45)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int GetSerialNum();
        
        [System.Runtime.InteropServices.DispId(46)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int SetAutoDetectionPauseObj(int width, int height, int tolerance);
        
        /// <summary>
        /// Six ref ints are filled in one call, so a caller gets a single snapshot of all six
        /// values instead of making separate round trips. Each needs an initialised variable.
        /// </summary>
        [System.Runtime.InteropServices.DispId(47)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void GetServiceStatus(ref int nInstances, ref int ConnectionStatus, ref int ButtonStatus, ref int StreamRunning, ref int FrameCounter, ref int BadFrameCounter);
        
        [System.Runtime.InteropServices.DispId(48)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void SetSpecialFeatures(int Index, int value);
        
        [System.Runtime.InteropServices.DispId(49)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void LEDSwitch(int state);
        
        [System.Runtime.InteropServices.DispId(50)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int GetLaserStatus();
        
        [System.Runtime.InteropServices.DispId(51)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int GetLEDStatus();
        
        /// <summary>
        /// Three ref ints are filled by the control; as with the other ref outputs, their starting
        /// values must be assigned but are not otherwise used by this declaration.
        /// </summary>
        [System.Runtime.InteropServices.DispId(52)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void GetCameraDetails(ref int P_ID, ref int Firmware, ref int Serialnumber);
        
        [System.Runtime.InteropServices.DispId(53)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void SetAutoDetectionSensibility(int RepeatingFrames);
        
        [System.Runtime.InteropServices.DispId(54)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int GetAutoDetectionSensibility();
        
        /// <summary>
        /// UnmanagedType.Struct makes the object travel as a VARIANT by reference. On return the
        /// runtime converts whatever the control stored into a managed object of the matching type,
        /// for example a string for a BSTR variant, so callers must cast the result.
        /// </summary>
        [System.Runtime.InteropServices.DispId(55)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        int GetSerialNumberString([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object pvSerialNumberString);
    }
    
    /// <summary>
    /// The second dispatch interface is the one the control calls into rather than one the program
    /// calls. TypeLibType 4096 is FDispatchable alone, so unlike the command interface it is not
    /// flagged hidden. An object implementing it receives each callback matched by DispId.
    /// </summary>
    [System.Runtime.InteropServices.Guid("41A452D4-2D0C-4A1C-A3DA-326139F774FD")]
    [System.Runtime.InteropServices.InterfaceType((System.Int16)2)]
    [System.Runtime.InteropServices.TypeLibType((System.Int16)4096)]
    [System.Runtime.InteropServices.ComImport()]
    public interface _DSC_MVCam1Events
    {
        
        [System.Runtime.InteropServices.DispId(1)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void Initialized();
        
        [System.Runtime.InteropServices.DispId(2)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void CamError();
        
        [System.Runtime.InteropServices.DispId(3)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void LiveStreamOn();
        
        [System.Runtime.InteropServices.DispId(4)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void LiveStreamOff();
        
        [System.Runtime.InteropServices.DispId(5)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void CamClosed();
        
        [System.Runtime.InteropServices.DispId(6)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void CamOpen();
        
        /// <summary>
        /// DispIds -605, -607 and -601 are the standard OLE stock-event ids for MouseDown, MouseUp
        /// and DblClick, while the control's own callbacks use positive ids 1 to 11.
        /// NotifyImageReady is id 7 although it is declared after these; only the ids count.
        /// </summary>
        [System.Runtime.InteropServices.DispId(-605)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void MouseDown(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        
        [System.Runtime.InteropServices.DispId(-607)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void MouseUp(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
        
        /// <summary>
        /// FileName arrives as a ref BSTR, so a handler that assigns a new string changes what the
        /// control sees after the callback returns.
        /// </summary>
        [System.Runtime.InteropServices.DispId(7)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void NotifyImageReady([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string FileName);
        
        [System.Runtime.InteropServices.DispId(-601)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void DblClick();
        
        [System.Runtime.InteropServices.DispId(8)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void ConnectionStatusChanged(int OldStatus, int NewStatus);
        
        [System.Runtime.InteropServices.DispId(9)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void ReRegisterUserLicence(int status);
        
        [System.Runtime.InteropServices.DispId(10)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void NewObjectDetected(int status, int ObjCounter, int AutoBrightnessSteadyState, int NumValidCorners);
        
        /// <summary>
        /// pImg is a single short passed by reference, not an array; width, heigth and bitperpixel
        /// come by value. Because handled is ref bool, an assignment made in the handler is visible
        /// to the control once the callback returns.
        /// </summary>
        [System.Runtime.InteropServices.DispId(11)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSig()]
        void NotifyImageReadyOnMemory(ref short pImg, int width, int heigth, int bitperpixel, ref bool handled);
    }
    
    /// <summary>
    /// ComVisible(false) keeps these delegate types out of any type library exported from this
    /// assembly. Each of the fourteen delegates below has exactly the parameter list of the
    /// events-interface method whose name it carries, so a callback can be forwarded to a handler
    /// without converting arguments.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DSC_MVCam1Events_InitializedEventHandler();
    
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DSC_MVCam1Events_CamErrorEventHandler();
    
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DSC_MVCam1Events_LiveStreamOnEventHandler();
    
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DSC_MVCam1Events_LiveStreamOffEventHandler();
    
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DSC_MVCam1Events_CamClosedEventHandler();
    
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DSC_MVCam1Events_CamOpenEventHandler();
    
    /// <summary>
    /// The ComAliasName attributes only record the stdole pixel-coordinate alias from the type
    /// library; x and y are still plain ints when a handler receives them.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DSC_MVCam1Events_MouseDownEventHandler(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DSC_MVCam1Events_MouseUpEventHandler(short Button, short Shift, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_XPOS_PIXELS")] int x, [System.Runtime.InteropServices.ComAliasName("stdole.OLE_YPOS_PIXELS")] int y);
    
    /// <summary>
    /// The ref and BStr marshalling match the event method, so a handler's assignment to FileName
    /// flows back the same way as in the interface.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DSC_MVCam1Events_NotifyImageReadyEventHandler([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] ref string FileName);
    
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DSC_MVCam1Events_DblClickEventHandler();
    
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DSC_MVCam1Events_ConnectionStatusChangedEventHandler(int OldStatus, int NewStatus);
    
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DSC_MVCam1Events_ReRegisterUserLicenceEventHandler(int status);
    
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DSC_MVCam1Events_NewObjectDetectedEventHandler(int status, int ObjCounter, int AutoBrightnessSteadyState, int NumValidCorners);
    
    /// <summary>
    /// With several handlers attached, all of them receive the same ref variables, so each handler
    /// sees handled as the previous one left it, and the last assignment is what flows back.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DSC_MVCam1Events_NotifyImageReadyOnMemoryEventHandler(ref short pImg, int width, int heigth, int bitperpixel, ref bool handled);
}
#pragma warning restore 1591
