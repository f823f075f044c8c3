/*
 * Declares the .NET view of a COM registration component. It includes enums for status, product,
 * version-comparison, feature and administrator codes, the interfaces and coclasses for the
 * client, product, login and contact objects, and the plumbing that turns the component's
 * WebProgress callbacks into a .NET event. Each extern member forwards to the COM object named by
 * the Guid attributes. Strings cross as BSTRs and enums cross as their integer values. The event
 * provider looks up the connection point on the first subscription, advises one sink helper per
 * handler, and releases the connection point once the last handler is removed.
 */
namespace RegClient {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Codes carried by the sts argument of WebProgress. Values start at 1, so 0 matches no member.
    /// The numbers cross the COM boundary as integers, so renumbering a member changes what the
    /// component's value means here.
    /// </summary>
    public enum STATUS {
        
        STS_URLREQUESTCOMPLETE = 1,
        
        STS_URLREQUESTFAIL = 2,
        
        STS_QUESTIONSCOMPLETE = 3,
        
        STS_QUESTIONSFAIL = 4,
        
        STS_NETWORKFAILURE = 5,
        
        STS_REGISTRATIONCOMPLETE = 6,
        
        STS_REGISTRATIONFAIL = 7,
        
        STS_LOGINCOMPLETE = 8,
        
        STS_LOGINFAIL = 9,
        
        STS_FILENAMEREQUIRED = 10,
        
        STS_PRODUCTCODEREQUIRED = 11,
        
        STS_PRODUCTVERSIONREQUIRED = 12,
        
        STS_CONTACTCOMPLETE = 13,
        
        STS_CONTACTFAIL = 14,
        
        STS_PRODUCTCOMPLETE = 15,
        
        STS_PRODUCTFAIL = 16,
        
        STS_FLOPPYEXTEND = 17,
    }

    /// <summary>
    /// Passed as the pc argument of the registration methods; PROD_UNKNOWN (0) is the member that
    /// names no product. The component receives the number, not the name, so reordering or
    /// renumbering members changes which product a call refers to.
    /// </summary>
    public enum PRODUCTCODE {
        
        PROD_UNKNOWN = 0,
        
        PROD_K1000 = 1,
        
        PROD_K1000DEMO = 2,
        
        PROD_K3000 = 3,
        
        PROD_K3000DEMO = 4,
        
        PROD_MAGNIREADER = 5,
        
        PROD_MAGNIREADERDEMO = 6,
    }

    /// <summary>
    /// Selects how VerifySerialNumberEx compares its bstrVersion argument; that method is the only
    /// member here that takes it.
    /// </summary>
    public enum VERSIONOPERATOR {
        
        VER_UNKNOWN = 0,
        
        VER_ANY = 1,
        
        VER_EQUAL = 2,
        
        VER_LESSOREQUAL = 3,
    }

    /// <summary>
    /// Feature selector passed as lFeature to get_IsEnabled and get_IsFeatureEnabledBySN.
    /// </summary>
    public enum FEATURECODE {
        
        FEATURE_UNKNOWN = 0,
        
        FEATURE_SCAN = 1,
        
        FEATURE_COLOR = 2,
        
        FEATURE_SENSOTEC = 3,
        
        FEATURE_SERVER = 4,
        
        FEATURE_DECTALK = 5,
        
        FEATURE_USB = 6,
    }

    /// <summary>
    /// Declared results of IsUserAdministrator. ADMIN_FALSE is 2 and ADMIN_NOT_NT_SYSTEM is 1, both
    /// nonzero, so a test for administrator rights has to compare with ADMIN_TRUE rather than treat
    /// any nonzero value as true.
    /// </summary>
    public enum ADMIN_VALUE {
        
        ADMIN_UNKNOWN = 0,
        
        ADMIN_NOT_NT_SYSTEM = 1,
        
        ADMIN_FALSE = 2,
        
        ADMIN_TRUE = 3,
    }
    
    /// <summary>
    /// Contact data exchanged as XML: ParseXML loads a BSTR and MakeXML serializes back. Members of
    /// a ComImport interface map to vtable slots in declaration order, so they must not be
    /// reordered.
    /// </summary>
    [Guid("2743B51B-73EC-4BC4-9F69-130CCF9FF98C")]
    [TypeLibType(((short)(4160)))]
    [System.Reflection.DefaultMemberAttribute("Parameters")]
    [ComImport()]
    public interface IContact {
        
        /// <summary>
        /// The int is the component's own result, not the HRESULT. Without PreserveSig, a failing
        /// HRESULT surfaces as a COMException instead of a return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        int ParseXML([In(), MarshalAs(UnmanagedType.BStr)] string bstrVal);
        
        /// <summary>
        /// The returned BSTR is converted to a managed string by the marshaller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string MakeXML();
    }

    /// <summary>
    /// new ContactClass() creates the COM object with this CLSID, and each extern member forwards
    /// to it. IContact is listed first and C# allows only one base class, so Contact is also an
    /// interface, and the object can be passed wherever either is expected.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("2DCE1663-078E-4D1D-AFAF-6537308BA612")]
    [TypeLibType(((short)(2)))]
    [ComImport()]
    [System.Reflection.DefaultMemberAttribute("Parameters")]
    public class ContactClass : IContact, Contact  {
        
        /// <summary>
        /// DispId 1 matches IContact.ParseXML, so late-bound and vtable calls reach the same
        /// member.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern int ParseXML([In(), MarshalAs(UnmanagedType.BStr)] string bstrVal);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string MakeXML();
    }

    [Guid("FB9D84F1-4E21-11D6-A313-00600896052A")]
    [TypeLibType(((short)(2)))]
    [ClassInterface(((short)(0)))]
    [ComSourceInterfaces(typeof(_IRegistrationClientEvents))]
    [ComImport()]
    public partial class RegistrationClientClass : IRegistrationClient, RegistrationClient, _IRegistrationClientEvents_Event  {
        
        /// <summary>
        /// Takes only a product code, while most members here also take a version string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string get_MachineCode([In(), ComAliasName("RegClient.PRODUCTCODE")] PRODUCTCODE pc);
        
        /// <summary>
        /// Checks a serial number with no product or version context; VerifySerialNumberEx takes
        /// product, version and a VERSIONOPERATOR as well.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        public virtual extern int VerifySerialNumber([In(), MarshalAs(UnmanagedType.BStr)] string SerialNumber);
        
        /// <summary>
        /// Takes no arguments and returns nothing. It can only use state already held by the COM
        /// object, and its outcome can reach the caller only through WebProgress or a thrown
        /// COMException.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        public virtual extern void SubmitRegistration();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        public virtual extern void SubmitLogin();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        public virtual extern void SubmitContact();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        public virtual extern void SubmitProduct();
        
        /// <summary>
        /// Returns the component's int result directly, unlike AssignExtensionCode, which reports
        /// through a ref parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(12)]
        public virtual extern int AssignRegistrationCode([In(), ComAliasName("RegClient.PRODUCTCODE")] PRODUCTCODE pc, [In(), MarshalAs(UnmanagedType.BStr)] string bstrVersion, [In(), MarshalAs(UnmanagedType.BStr)] string bstrSN, [In(), MarshalAs(UnmanagedType.BStr)] string bstrNumber);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern int get_IsEnabled([In(), ComAliasName("RegClient.PRODUCTCODE")] PRODUCTCODE pc, [In(), MarshalAs(UnmanagedType.BStr)] string bstrVersion, [In(), ComAliasName("RegClient.FEATURECODE")] FEATURECODE lFeature);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        public virtual extern int VerifySerialNumberEx([In(), MarshalAs(UnmanagedType.BStr)] string SerialNumber, [In(), ComAliasName("RegClient.PRODUCTCODE")] PRODUCTCODE pc, [In(), MarshalAs(UnmanagedType.BStr)] string bstrVersion, [In(), ComAliasName("RegClient.VERSIONOPERATOR")] VERSIONOPERATOR vOp);
        
        /// <summary>
        /// ref int is marshalled in and out: the caller's starting value of lStatus is sent to the
        /// component and overwritten with the value it reports.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(16)]
        public virtual extern void AssignExtensionCode([ComAliasName("RegClient.PRODUCTCODE")] PRODUCTCODE pc, [MarshalAs(UnmanagedType.BStr)] string bstrVersion, [MarshalAs(UnmanagedType.BStr)] string bstrSN, [MarshalAs(UnmanagedType.BStr)] string bstrNumber, ref int lStatus);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(17)]
        public virtual extern int get_IsTrialExtended([In(), ComAliasName("RegClient.PRODUCTCODE")] PRODUCTCODE pc, [In(), MarshalAs(UnmanagedType.BStr)] string bstrVersion);
        
        /// <summary>
        /// Takes a version and serial number but no product code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(18)]
        public virtual extern int ActivateFloppy([In(), MarshalAs(UnmanagedType.BStr)] string bstrVersion, [In(), MarshalAs(UnmanagedType.BStr)] string bstrSN);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(19)]
        public virtual extern int get_IsFeatureEnabledBySN([In(), MarshalAs(UnmanagedType.BStr)] string bstrSN, [In(), ComAliasName("RegClient.FEATURECODE")] FEATURECODE lFeature);
        
        /// <summary>
        /// Declared by the ComSourceInterfaces attribute. Handlers receive the STATUS, text and
        /// reason the component passes to _IRegistrationClientEvents.WebProgress.
        /// </summary>
        public virtual extern event _IRegistrationClientEvents_WebProgressEventHandler WebProgress;
    }

    /// <summary>
    /// ParseXML and MakeXML here have DispIds 2 and 3, not 1 and 2 as on IContact and ILogin.
    /// DispIds therefore cannot be copied between these interfaces.
    /// </summary>
    [Guid("C9821480-6BE0-11D6-A313-00600896052A")]
    [TypeLibType(((short)(4160)))]
    [System.Reflection.DefaultMemberAttribute("Parameters")]
    [ComImport()]
    public interface IProduct {
        /// <summary>
        /// The default member the interface names (DefaultMember "Parameters"); it holds vtable slot 1,
        /// ahead of ParseXML. Its type is not in the files: VARIANT.
        /// </summary>
        [DispId(1)]
        object Parameters { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1)] [return: MarshalAs(UnmanagedType.Struct)] get; }

        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        int ParseXML([In(), MarshalAs(UnmanagedType.BStr)] string bstrVal);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string MakeXML();
    }

    [Guid("C9821481-6BE0-11D6-A313-00600896052A")]
    [TypeLibType(((short)(2)))]
    [ClassInterface(((short)(0)))]
    [ComImport()]
    [System.Reflection.DefaultMemberAttribute("Parameters")]
    public partial class ProductClass : IProduct, Product  {
        
        /// <summary>
        /// Repeats IProduct's DispIds 2 and 3 so late-bound calls through this class reach the same
        /// members.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        public virtual extern int ParseXML([In(), MarshalAs(UnmanagedType.BStr)] string bstrVal);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(3)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string MakeXML();
    }

    /// <summary>
    /// Outgoing interface the component calls. InterfaceType 2 is
    /// ComInterfaceType.InterfaceIsIDispatch, so WebProgress is invoked by DispId through IDispatch
    /// rather than through a vtable.
    /// </summary>
    [InterfaceType(((short)(2)))]
    [TypeLibType(((short)(4096)))]
    [Guid("FB9D84F2-4E21-11D6-A313-00600896052A")]
    [ComImport()]
    public interface _IRegistrationClientEvents {
        
        /// <summary>
        /// The sink helper implements this method. DispId 1 must stay unchanged for the component's
        /// calls to reach it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        void WebProgress([In(), ComAliasName("RegClient.STATUS")] STATUS sts, [In(), MarshalAs(UnmanagedType.BStr)] string Text, [In()] int lReason);
    }

    /// <summary>
    /// Main client interface. Property getters appear as get_ methods, and declaration order
    /// defines the vtable layout, so members must not be reordered or removed.
    /// </summary>
    [Guid("FB9D84F0-4E21-11D6-A313-00600896052A")]
    [TypeLibType(((short)(4160)))]
    [ComImport()]
    public interface IRegistrationClient {
        /// <summary>
        /// SpecialName marks this as a property accessor for tools, while C# callers still invoke
        /// it as a method taking product and version.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        [SpecialName]
        int get_IsRegistered([In(), ComAliasName("RegClient.PRODUCTCODE")] PRODUCTCODE pc, [In(), MarshalAs(UnmanagedType.BStr)] string bstrVersion);

        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string get_MachineCode([In(), ComAliasName("RegClient.PRODUCTCODE")] PRODUCTCODE pc);
        
        /// <summary>
        /// There is no setter, so callers cannot replace the product object, only call members on
        /// it such as ParseXML.
        /// </summary>
        [DispId(3)]
        Product Product { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(3)] get; }

        /// <summary>
        /// The only property here with a setter; the value crosses in both directions as a BSTR.
        /// </summary>
        [DispId(4)]
        string FileName { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [DispId(4)] [param: MarshalAs(UnmanagedType.BStr)] set; }

        [DispId(5)]
        Login Login { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(5)] get; }

        [DispId(6)]
        Contact Contact { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(6)] get; }

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(7)]
        int VerifySerialNumber([In(), MarshalAs(UnmanagedType.BStr)] string SerialNumber);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(8)]
        void SubmitRegistration();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(9)]
        void SubmitLogin();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(10)]
        void SubmitContact();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(11)]
        void SubmitProduct();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(12)]
        int AssignRegistrationCode([In(), ComAliasName("RegClient.PRODUCTCODE")] PRODUCTCODE pc, [In(), MarshalAs(UnmanagedType.BStr)] string bstrVersion, [In(), MarshalAs(UnmanagedType.BStr)] string bstrSN, [In(), MarshalAs(UnmanagedType.BStr)] string bstrNumber);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(13)]
        int get_IsEnabled([In(), ComAliasName("RegClient.PRODUCTCODE")] PRODUCTCODE pc, [In(), MarshalAs(UnmanagedType.BStr)] string bstrVersion, [In(), ComAliasName("RegClient.FEATURECODE")] FEATURECODE lFeature);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(14)]
        int VerifySerialNumberEx([In(), MarshalAs(UnmanagedType.BStr)] string SerialNumber, [In(), ComAliasName("RegClient.PRODUCTCODE")] PRODUCTCODE pc, [In(), MarshalAs(UnmanagedType.BStr)] string bstrVersion, [In(), ComAliasName("RegClient.VERSIONOPERATOR")] VERSIONOPERATOR vOp);

        /// <summary>
        /// Read-only. See ADMIN_VALUE for the declared answers.
        /// </summary>
        [DispId(15)]
        ADMIN_VALUE IsUserAdministrator { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(15)] get; }

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(16)]
        void AssignExtensionCode([ComAliasName("RegClient.PRODUCTCODE")] PRODUCTCODE pc, [MarshalAs(UnmanagedType.BStr)] string bstrVersion, [MarshalAs(UnmanagedType.BStr)] string bstrSN, [MarshalAs(UnmanagedType.BStr)] string bstrNumber, ref int lStatus);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(17)]
        int get_IsTrialExtended([In(), ComAliasName("RegClient.PRODUCTCODE")] PRODUCTCODE pc, [In(), MarshalAs(UnmanagedType.BStr)] string bstrVersion);

        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(18)]
        int ActivateFloppy([In(), MarshalAs(UnmanagedType.BStr)] string bstrVersion, [In(), MarshalAs(UnmanagedType.BStr)] string bstrSN);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(19)]
        int get_IsFeatureEnabledBySN([In(), MarshalAs(UnmanagedType.BStr)] string bstrSN, [In(), ComAliasName("RegClient.FEATURECODE")] FEATURECODE lFeature);
    }

    /// <summary>
    /// Coclass for the login object. Its ParseXML and MakeXML use DispIds 1 and 2, the same as
    /// ILogin.
    /// </summary>
    [Guid("21CE4C3A-2F62-4C8B-BE5D-67D02A0E5CD0")]
    [TypeLibType(((short)(2)))]
    [ClassInterface(((short)(0)))]
    [System.Reflection.DefaultMemberAttribute("Parameters")]
    [ComImport()]
    public class LoginClass : ILogin, Login {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        public virtual extern int ParseXML([In(), MarshalAs(UnmanagedType.BStr)] string str);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string MakeXML();
    }

    /// <summary>
    /// Object handed to IConnectionPoint.Advise. Each instance holds one managed handler and the
    /// cookie returned for it. ClassInterfaceType.None exposes only _IRegistrationClientEvents to
    /// COM.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _IRegistrationClientEvents_SinkHelper : _IRegistrationClientEvents {    
        /// <summary>
        /// Set only after Advise returns. A callback arriving before that finds null and is dropped
        /// by the check in WebProgress.
        /// </summary>
        public _IRegistrationClientEvents_WebProgressEventHandler m_WebProgressDelegate;
        /// <summary>
        /// 0 until the add accessor stores the cookie from Advise; remove passes it to Unadvise.
        /// </summary>
        public int m_dwCookie;
        /// <summary>
        /// Forwards each callback to the stored handler. With no handler set, the call does
        /// nothing.
        /// </summary>
        public void WebProgress([In] STATUS sts, [In, MarshalAs(UnmanagedType.BStr)] string Text, [In] int lReason) {
            if (this.m_WebProgressDelegate != null) {
                this.m_WebProgressDelegate(sts, Text, lReason);
            }
        }
        
        /// <summary>
        /// Internal, so only this assembly creates sinks. Both fields start empty and are filled by
        /// the add accessor.
        /// </summary>
        internal _IRegistrationClientEvents_SinkHelper() {
            this.m_dwCookie = 0;
            this.m_WebProgressDelegate = null;
        }
    }

    internal sealed partial class _IRegistrationClientEvents_EventProvider : _IRegistrationClientEvents_Event, IDisposable {
        /// <summary>
        /// Set once by the constructor. Init asks it for the connection point each time the
        /// provider goes from no subscribers to one.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// One sink helper per added handler, in add order. It is null until Init runs and null
        /// again after the last handler is removed.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null means not connected: add calls Init when it sees null, and remove sets it back to
        /// null after releasing it.
        /// </summary>
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Runs only inside add, under the lock. If FindConnectionPoint throws, m_ConnectionPoint
        /// stays null, so the next add tries again.
        /// </summary>
        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tempConnectionPoint = null;
            // The Guid(byte[]) constructor requires exactly 16 bytes and reads the first three
            // fields little-endian, so this byte order differs from the textual GUID order.
            System.Guid tmpGuid = new System.Guid(new byte[] {
                        0xf2,
                        0x84,
                        0x9d,
                        0xfb,
                        0x21,
                        0x4e,
                        0xd6,
                        0x11,
                        0xa3,
                        0x13,
                        0x0,
                        0x60,
                        0x8,
                        0x96,
                        0x5,
                        0x2a});
            this.m_ConnectionPointContainer.FindConnectionPoint(ref @tmpGuid, out @tempConnectionPoint);
            this.m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(tempConnectionPoint));
            // A fresh list is made on every Init because remove nulls the list together with the
            // connection point.
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Each add creates a separate sink and Advise call, so adding the same handler twice
        /// yields two callbacks per event, and each remove detaches one of them.
        /// </summary>
        public event _IRegistrationClientEvents_WebProgressEventHandler WebProgress {
            add {
                // Both accessors lock the provider so the list, the connection point and remove's
                // count check change together.
                lock (this) {
                    if ((this.m_ConnectionPoint == null)) {
                        this.Init();
                    }
                    _IRegistrationClientEvents_SinkHelper sinkHelper = new _IRegistrationClientEvents_SinkHelper();
                    int cookie = 0;
                    // If Advise throws, the sink never enters the list, and the connection point
                    // from Init stays in place for the next add.
                    this.m_ConnectionPoint.Advise(sinkHelper, out cookie);
                    sinkHelper.m_dwCookie = cookie;
                    sinkHelper.m_WebProgressDelegate = value;
                    this.m_aEventSinkHelpers.Add(sinkHelper);
                }    
            }
            remove {
                lock (this) {
                    // Null when nothing has been added or after the last handler was removed;
                    // remove then does nothing.
                    if ((this.m_aEventSinkHelpers != null)) {
                        int index = 0;
                        // count is read once. The loop breaks right after a removal, so the
                        // shrunken list is never indexed with the old count.
                        int count = this.m_aEventSinkHelpers.Count;
                        if ((0 < count)) {
                            do  {
                                _IRegistrationClientEvents_SinkHelper sinkHelper = ((_IRegistrationClientEvents_SinkHelper)(this.m_aEventSinkHelpers[index]));
                                // Matches by Equals, so a delegate for the same method and target
                                // is found even if it is a different instance. Only the first
                                // match is removed.
                                if (((sinkHelper.m_WebProgressDelegate != null) &&
                                            sinkHelper.m_WebProgressDelegate.Equals(value))) {
                                    this.m_aEventSinkHelpers.RemoveAt(index);
                                    // Uses the cookie saved in add so the component stops calling
                                    // this sink.
                                    this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                                    // count is the size before removal, so count <= 1 means the
                                    // list is now empty. With one handler, count is 1: the
                                    // connection point is released, both fields are reset, and the
                                    // next add runs Init again.
                                    if ((count <= 1)) {
                                        System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                        this.m_ConnectionPoint = null;
                                        this.m_aEventSinkHelpers = null;
                                    }
                                    break;
                                }
                                index = (index + 1);
                            }
                            while ((index < count));
                        }
                    }      
                }    
            }
        }
        
        /// <summary>
        /// The cast throws InvalidCastException if container lacks IConnectionPointContainer.
        /// Nothing connects until the first handler is added.
        /// </summary>
        public _IRegistrationClientEvents_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }
        
        /// <summary>
        /// Calls Unadvise, then tells the runtime not to finalize this provider.
        /// </summary>
        public void Dispose() {
            this.Unadvise();
            System.GC.SuppressFinalize(this);
        }
    }

    /// <summary>
    /// Login data exchanged as XML with DispIds 1 and 2, like IContact; here the ParseXML parameter
    /// is named str.
    /// </summary>
    [Guid("812457E0-B840-4F2F-967D-CA7CBC97FB87")]
    [TypeLibType(((short)(4160)))]
    [System.Reflection.DefaultMemberAttribute("Parameters")]
    [ComImport()]
    public interface ILogin {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1)]
        int ParseXML([In(), MarshalAs(UnmanagedType.BStr)] string str);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(2)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string MakeXML();
    }

    /// <summary>
    /// ComVisible(false) keeps the delegate out of what COM sees. Its parameters mirror
    /// _IRegistrationClientEvents.WebProgress, so the sink passes arguments straight through.
    /// </summary>
    [ComVisible(false)]
    public delegate void _IRegistrationClientEvents_WebProgressEventHandler([In(), ComAliasName("RegClient.STATUS")] STATUS sts, [In(), MarshalAs(UnmanagedType.BStr)] string Text, [In()] int lReason);


    /// <summary>
    /// Members and values repeat STATUS. Nothing here converts between the two types, so code that
    /// mixes them needs an explicit cast.
    /// </summary>
    public enum __MIDL___MIDL_itf_RegClient_0000_0000_0001 {

        STS_URLREQUESTCOMPLETE = 1,

        STS_URLREQUESTFAIL = 2,

        STS_QUESTIONSCOMPLETE = 3,

        STS_QUESTIONSFAIL = 4,

        STS_NETWORKFAILURE = 5,

        STS_REGISTRATIONCOMPLETE = 6,

        STS_REGISTRATIONFAIL = 7,

        STS_LOGINCOMPLETE = 8,

        STS_LOGINFAIL = 9,

        STS_FILENAMEREQUIRED = 10,

        STS_PRODUCTCODEREQUIRED = 11,

        STS_PRODUCTVERSIONREQUIRED = 12,

        STS_CONTACTCOMPLETE = 13,

        STS_CONTACTFAIL = 14,

        STS_PRODUCTCOMPLETE = 15,

        STS_PRODUCTFAIL = 16,

        STS_FLOPPYEXTEND = 17,
    }


    /// <summary>
    /// Same members and values as PRODUCTCODE, as a separate type.
    /// </summary>
    public enum __MIDL___MIDL_itf_RegClient_0000_0000_0002 {

        PROD_UNKNOWN = 0,

        PROD_K1000 = 1,

        PROD_K1000DEMO = 2,

        PROD_K3000 = 3,

        PROD_K3000DEMO = 4,

        PROD_MAGNIREADER = 5,

        PROD_MAGNIREADERDEMO = 6,
    }


    /// <summary>
    /// Same members and values as VERSIONOPERATOR, as a separate type.
    /// </summary>
    public enum __MIDL___MIDL_itf_RegClient_0000_0000_0003 {

        VER_UNKNOWN = 0,

        VER_ANY = 1,

        VER_EQUAL = 2,

        VER_LESSOREQUAL = 3,
    }


    /// <summary>
    /// Same members and values as FEATURECODE, as a separate type.
    /// </summary>
    public enum __MIDL___MIDL_itf_RegClient_0000_0000_0004 {

        FEATURE_UNKNOWN = 0,

        FEATURE_SCAN = 1,

        FEATURE_COLOR = 2,

        FEATURE_SENSOTEC = 3,

        FEATURE_SERVER = 4,

        FEATURE_DECTALK = 5,

        FEATURE_USB = 6,
    }


    /// <summary>
    /// Same members and values as ADMIN_VALUE, as a separate type.
    /// </summary>
    public enum __MIDL___MIDL_itf_RegClient_0000_0000_0005 {

        ADMIN_UNKNOWN = 0,

        ADMIN_NOT_NT_SYSTEM = 1,

        ADMIN_FALSE = 2,

        ADMIN_TRUE = 3,
    }
}
