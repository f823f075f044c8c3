using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Security;
using System.Runtime.ConstrainedExecution;
using System;
using System.Diagnostics;
using System.Threading;
using ATL;
using tinyxml2;
using CrtImplementationDetails;

internal unsafe partial class Module1
{
    /// <summary>
    /// ResetInitializedVtables clears this Progress value to Progress.None. FixedAddressValueType
    /// keeps each of these static value-type fields at one address for its whole lifetime.
    /// </summary>
    [FixedAddressValueType]
    internal static Progress initializedVtables;

    /// <summary>
    /// The first DomainUnload sets this to 1 through Interlocked.Exchange, so the teardown in that
    /// handler runs at most once while the flag stays set. ResetUninitialized puts it back to 0.
    /// </summary>
    [FixedAddressValueType]
    internal static int uninitialized;

    [FixedAddressValueType]
    internal static Progress initializedNative;

    /// <summary>
    /// DomainUnload does nothing while this is zero. ResetInitialized clears it.
    /// </summary>
    [FixedAddressValueType]
    internal static int initialized;

    [FixedAddressValueType]
    internal static Progress initializedPerProcess;

    /// <summary>
    /// ResetIsDefaultDomain clears this flag.
    /// </summary>
    [FixedAddressValueType]
    internal static bool isDefaultDomain;

    /// <summary>
    /// ResetInitializedPerAppDomain clears this to Progress.None. The per-process counterpart above
    /// is cleared by ResetInitializedPerProcess.
    /// </summary>
    [FixedAddressValueType]
    internal static Progress initializedPerAppDomain;

    /// <summary>
    /// End of the per-domain exit-callback list, stored as an EncodePointer value like its begin
    /// pointer. _atexit_helper decodes both, appends at the end and re-encodes them. When begin
    /// equals end, the list is empty.
    /// </summary>
    [FixedAddressValueType]
    internal static delegate*<void>* __onexitend_app_domain;

    /// <summary>
    /// Raw GCHandle value for the object that EnterLock and ExitLock monitor. Null means no lock
    /// exists, and GetLockHandle then returns null.
    /// </summary>
    [FixedAddressValueType]
    internal static void* lockHandle;

    /// <summary>
    /// Counts outstanding AddRefLock calls. The lock object is created when a call finds no valid
    /// lock, and it is destroyed when RemoveRefLock brings this count back to zero.
    /// </summary>
    [FixedAddressValueType]
    internal static int lockCount;

    /// <summary>
    /// Capacity of the per-domain exit list, counted in 4-byte entries rather than bytes.
    /// _initatexit_app_domain starts it at 32 for a 128-byte block.
    /// </summary>
    [FixedAddressValueType]
    internal static uint __exit_list_size_app_domain;

    [FixedAddressValueType]
    internal static delegate*<void>* __onexitbegin_app_domain;

    /// <summary>
    /// Kernel32 pointer-encoding pair. The exit-list pointers are kept only in encoded form, so
    /// every read goes through DecodePointer and every write through EncodePointer.
    /// </summary>
    [DllImport("KERNEL32.dll", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Winapi, SetLastError = false), SecurityCritical, ReliabilityContract(Consistency.WillNotCorruptState, Cer.Success), SuppressUnmanagedCodeSecurity]
    public static extern void* DecodePointer(void* _Ptr);

    [MethodImpl(MethodImplOptions.Unmanaged), DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.ThisCall, SetLastError = true)]
    [SuppressUnmanagedCodeSecurity]
    internal static extern _Cvtvec* LocinfoGetCvt(std._Locinfo* p0, _Cvtvec* p1);

    [MethodImpl(MethodImplOptions.Unmanaged), DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.ThisCall, SetLastError = true)]
    [SuppressUnmanagedCodeSecurity]
    internal static extern ushort* LocinfoGetWideDays(std._Locinfo* p0);

    [DllImport("KERNEL32.dll", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Winapi, SetLastError = false), SuppressUnmanagedCodeSecurity, ReliabilityContract(Consistency.WillNotCorruptState, Cer.Success), SecurityCritical]
    public static extern unsafe void* EncodePointer(void* _Ptr);

    [MethodImpl(MethodImplOptions.Unmanaged), DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.ThisCall, SetLastError = true)]
    [SuppressUnmanagedCodeSecurity]
    internal static extern ushort* LocinfoGetWideMonths(std._Locinfo* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    internal static extern int InitializeCriticalSectionEx(_RTL_CRITICAL_SECTION* p0, uint p1, uint p2);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    internal static extern CAtlComModule* ConstructAtlComModule(CAtlComModule* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    internal static extern void DestroyAtlComModule(CAtlComModule* p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [SuppressUnmanagedCodeSecurity]
    internal static extern void TermAtlComModule(CAtlComModule* p0);

    [DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true), MethodImpl(MethodImplOptions.Unmanaged), SuppressUnmanagedCodeSecurity]
    internal static extern void _invalid_parameter_noinfo_noreturn();

    /// <summary>
    /// Used by InitW2A. A zero return signals failure, and a zero output size makes the call return
    /// the byte count the conversion needs instead of converting.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged), DllImport("", ExactSpelling = true, PreserveSig = true, CallingConvention = CallingConvention.StdCall, SetLastError = true)]
    [SuppressUnmanagedCodeSecurity]
    internal static extern int WideCharToMultiByte(uint p0, uint p1, char* p2, int p3, sbyte* p4, int p5, sbyte* p6, int* p7);

    [MethodImpl(MethodImplOptions.Unmanaged), DllImport("KERNEL32.dll", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.StdCall, SetLastError = true), SuppressUnmanagedCodeSecurity]
    internal static extern void* GetProcessHeap();

    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged), DllImport("KERNEL32.dll", ExactSpelling = true, PreserveSig = true, CallingConvention = CallingConvention.StdCall, SetLastError = true)]
    internal static extern void DeleteCriticalSection(_RTL_CRITICAL_SECTION* p0);

    [MethodImpl(MethodImplOptions.Unmanaged), DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true), SuppressUnmanagedCodeSecurity]
    internal static extern void free(void* p0);

    [MethodImpl(MethodImplOptions.Unmanaged), DllImport("USER32.dll", ExactSpelling = true, PreserveSig = true, CallingConvention = CallingConvention.StdCall, SetLastError = true), SuppressUnmanagedCodeSecurity]
    internal static extern int UnregisterClassW(char* p0, HINSTANCE__* p1);

    [DllImport("KERNEL32.dll", ExactSpelling = true, PreserveSig = true, CallingConvention = CallingConvention.StdCall, SetLastError = true), MethodImpl(MethodImplOptions.Unmanaged), SuppressUnmanagedCodeSecurity]
    internal static extern void _CxxThrowException(void* p0, _s__ThrowInfo* p1);

    [DllImport("KERNEL32.dll", ExactSpelling = true, PreserveSig = true, CallingConvention = CallingConvention.StdCall, SetLastError = true), SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged)]
    internal static extern int HeapDestroy(void* p0);

    /// <summary>
    /// Array allocator used by ConstructCharBuffer. DeleteArray is its release counterpart.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig), SuppressUnmanagedCodeSecurity]
    internal static extern void* NewArray(uint p0);

    [DllImport("KERNEL32.dll", ExactSpelling = true, PreserveSig = true, CallingConvention = CallingConvention.StdCall, SetLastError = true), SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged)]
    internal static extern void* HeapAlloc(void* p0, uint p1, uint p2);

    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged), DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true)]
    internal static extern int strtol(sbyte* p0, sbyte** p1, int p2);

    [DllImport("KERNEL32.dll", ExactSpelling = true, PreserveSig = true, CallingConvention = CallingConvention.StdCall, SetLastError = true), SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged)]
    internal static extern void RaiseException(uint p0, uint p1, uint p2, uint* p3);

    [DllImport("KERNEL32.dll", ExactSpelling = true, PreserveSig = true, CallingConvention = CallingConvention.StdCall, SetLastError = true), MethodImpl(MethodImplOptions.Unmanaged), SuppressUnmanagedCodeSecurity]
    internal static extern void* HeapReAlloc(void* p0, uint p1, void* p2, uint p3);

    [DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true), SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged)]
    internal static extern int* _errno();

    [DllImport("OLEAUT32.dll", ExactSpelling = true, PreserveSig = true, CallingConvention = CallingConvention.StdCall, SetLastError = true), MethodImpl(MethodImplOptions.Unmanaged), SuppressUnmanagedCodeSecurity]
    internal static extern uint SysStringByteLen(char* p0);

    [DllImport("OLEAUT32.dll", ExactSpelling = true, PreserveSig = true, CallingConvention = CallingConvention.StdCall, SetLastError = true), MethodImpl(MethodImplOptions.Unmanaged), SuppressUnmanagedCodeSecurity]
    internal static extern char* SysAllocStringByteLen(sbyte* p0, uint p1);

    [MethodImpl(MethodImplOptions.Unmanaged), SuppressUnmanagedCodeSecurity, DllImport("KERNEL32.dll", ExactSpelling = true, PreserveSig = true, CallingConvention = CallingConvention.StdCall, SetLastError = true)]
    internal static extern uint GetLastError();

    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged), DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true)]
    internal static extern void __ExceptionPtrDestroy(void* p0);

    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged), DllImport("OLEAUT32.dll", ExactSpelling = true, PreserveSig = true, CallingConvention = CallingConvention.StdCall, SetLastError = true)]
    internal static extern int VariantCopy(tagVARIANT* p0, tagVARIANT* p1);

    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    internal static extern void delete(void* p0, uint p1);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig), SuppressUnmanagedCodeSecurity]
    internal static extern void delete(void* p0);

    [DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true), MethodImpl(MethodImplOptions.Unmanaged), SuppressUnmanagedCodeSecurity]
    internal static extern void _invalid_parameter_noinfo();

    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged), DllImport("KERNEL32.dll", ExactSpelling = true, PreserveSig = true, CallingConvention = CallingConvention.StdCall, SetLastError = true)]
    internal static extern uint HeapSize(void* p0, uint p1, void* p2);

    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged), DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true)]
    internal static extern void __std_exception_copy(__std_exception_data* p0, __std_exception_data* p1);

    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged), DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true)]
    internal static extern void ThrowBadAlloc();

    [DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true), MethodImpl(MethodImplOptions.Unmanaged), SuppressUnmanagedCodeSecurity]
    internal static extern void __ExceptionPtrCopy(void* p0, void* p1);

    /// <summary>
    /// Single-argument allocator used by AllocateAligned and AllocateBytes. The two-argument
    /// overload further down is a placement form that allocates nothing.
    /// </summary>
    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig), SuppressUnmanagedCodeSecurity]
    internal static extern void* @new(uint p0);

    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged), DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true)]
    internal static extern void* _recalloc(void* p0, uint p1, uint p2);

    [MethodImpl(MethodImplOptions.Unmanaged), DllImport("KERNEL32.dll", ExactSpelling = true, PreserveSig = true, CallingConvention = CallingConvention.StdCall, SetLastError = true), SuppressUnmanagedCodeSecurity]
    internal static extern int HeapFree(void* p0, uint p1, void* p2);

    /// <summary>
    /// MemCopySafe calls this, so copies made through it tolerate overlapping source and
    /// destination ranges.
    /// </summary>
    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged), DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true)]
    internal static extern void* memmove(void* p0, void* p1, uint p2);

    [DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true), SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged)]
    internal static extern void* calloc(uint p0, uint p1);

    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged), DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true)]
    internal static extern int _Mbrtowc(char* p0, sbyte* p1, uint p2, _Mbstatet* p3, _Cvtvec* p4);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig), SuppressUnmanagedCodeSecurity]
    internal static extern void DeleteArray(void* p0, uint p1);

    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    internal static extern void DeleteArray(void* p0);

    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged), DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true)]
    internal static extern void __std_exception_destroy(__std_exception_data* p0);

    [DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true), MethodImpl(MethodImplOptions.Unmanaged), SuppressUnmanagedCodeSecurity]
    internal static extern uint fread(void* p0, uint p1, uint p2, _iobuf* p3);

    [MethodImpl(MethodImplOptions.Unmanaged), DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true), SuppressUnmanagedCodeSecurity]
    internal static extern int isdigit(int p0);

    [DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true), SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged)]
    internal static extern sbyte* strchr(sbyte* p0, int p1);

    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged), DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true)]
    internal static extern int isspace(int p0);

    [DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true), MethodImpl(MethodImplOptions.Unmanaged), SuppressUnmanagedCodeSecurity]
    internal static extern int fopen_s(_iobuf** p0, sbyte* p1, sbyte* p2);

    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged), DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true)]
    internal static extern int strncmp(sbyte* p0, sbyte* p1, uint p2);

    [MethodImpl(MethodImplOptions.Unmanaged), DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true), SuppressUnmanagedCodeSecurity]
    internal static extern int fgetc(_iobuf* p0);

    [MethodImpl(MethodImplOptions.Unmanaged), SuppressUnmanagedCodeSecurity, DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true)]
    internal static extern int isalpha(int p0);

    [SuppressUnmanagedCodeSecurity, DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true), MethodImpl(MethodImplOptions.Unmanaged)]
    internal static extern int fseek(_iobuf* p0, int p1, int p2);

    [SuppressUnmanagedCodeSecurity, DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true), MethodImpl(MethodImplOptions.Unmanaged)]
    internal static extern int fclose(_iobuf* p0);

    [DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true), SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged)]
    internal static extern _iobuf* __acrt_iob_func(uint p0);

    [MethodImpl(MethodImplOptions.Unmanaged), SuppressUnmanagedCodeSecurity, DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true)]
    internal static extern int ferror(_iobuf* p0);

    [SuppressUnmanagedCodeSecurity, DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true), MethodImpl(MethodImplOptions.Unmanaged)]
    internal static extern int ftell(_iobuf* p0);

    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    internal static extern void* _getFiberPtrId();

    [MethodImpl(MethodImplOptions.Unmanaged), SuppressUnmanagedCodeSecurity, DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true)]
    internal static extern void _cexit();

    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged), DllImport("KERNEL32.dll", ExactSpelling = true, PreserveSig = true, CallingConvention = CallingConvention.StdCall, SetLastError = true)]
    internal static extern void Sleep(uint p0);

    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged), DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true)]
    internal static extern void abort();

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig), SuppressUnmanagedCodeSecurity]
    internal static extern void __security_init_cookie();

    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged), DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true)]
    internal static extern int __FrameUnwindFilter(_EXCEPTION_POINTERS* p0);

    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    [return: MarshalAs(UnmanagedType.U1)]
    internal static extern bool _Init_thread_wait(uint p0);

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig), SuppressUnmanagedCodeSecurity]
    internal static extern void _Init_thread_notify();

    [SuppressUnmanagedCodeSecurity, MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig)]
    internal static extern void _Init_thread_unlock();

    [MethodImpl(MethodImplOptions.Unmanaged | MethodImplOptions.PreserveSig), SuppressUnmanagedCodeSecurity]
    internal static extern void _Init_thread_lock();

    [MethodImpl(MethodImplOptions.Unmanaged), SuppressUnmanagedCodeSecurity, DllImport("", ExactSpelling = false, PreserveSig = true, CallingConvention = CallingConvention.Cdecl, SetLastError = true)]
    internal static extern void terminate();

    /// <summary>
    /// Bounds-checked copy that returns an errno-style code: 0 on success, 22 for a null pointer,
    /// and 34 when the destination is too small. On failure it sets errno to the same value and
    /// calls the invalid-parameter handler before returning.
    /// </summary>
    internal static int MemCopySafe(void* _Destination, uint _DestinationSize, void* _Source, uint _SourceSize)
    {
        // The zero-size test comes first, so a copy of zero bytes succeeds even when the pointers
        // are null.
        if (_SourceSize == 0U)
        {
            return 0;
        }

        if (_Destination == null)
        {
            int* num = _errno();
            *num = 22;
            _invalid_parameter_noinfo();
            return 22;
        }

        if (_Source == null)
        {
            int* num2 = _errno();
            *num2 = 22;
            _invalid_parameter_noinfo();
            return 22;
        }

        // Example: an 8-byte destination with a 10-byte source returns 34 and copies nothing.
        // Sizes are in bytes, so callers copying 16-bit characters must double their counts.
        if (_DestinationSize < _SourceSize)
        {
            int* num3 = _errno();
            *num3 = 34;
            _invalid_parameter_noinfo();
            return 34;
        }

        // memmove instead of a plain copy, so overlapping ranges still receive the original source
        // bytes.
        memmove(_Destination, _Source, _SourceSize);
        return 0;
    }

    /// <summary>
    /// Forwards to FirstChildElement with the same arguments. NextSiblingElementConst below does
    /// the same for NextSiblingElement.
    /// </summary>
    internal static XMLElement* FirstChildElementConst(XMLNode* e, sbyte* value)
    {
        return FirstChildElement(e, value);
    }

    internal static XMLElement* NextSiblingElementConst(XMLNode* e, sbyte* value)
    {
        return NextSiblingElement(e, value);
    }

    /// <summary>
    /// Returns XML_NO_ATTRIBUTE and leaves *value untouched when the element has no attribute of
    /// that name. Otherwise the outcome, and any write to *value, come from QueryIntValue.
    /// </summary>
    internal static XMLError QueryIntAttribute(XMLElement* e, sbyte* name, int* value)
    {
        XMLAttribute* xMLAttribute = FindAttribute(e, name);
        if (xMLAttribute == null)
        {
            return XMLError.XML_NO_ATTRIBUTE;
        }

        return QueryIntValue(xMLAttribute, value);
    }

    /// <summary>
    /// Same lookup as QueryIntAttribute, but QueryBoolValue does the conversion and yields
    /// XML_WRONG_ATTRIBUTE_TYPE when the text does not convert.
    /// </summary>
    internal static XMLError QueryBoolAttribute(XMLElement* e, sbyte* name, bool* value)
    {
        XMLAttribute* xMLAttribute = FindAttribute(e, name);
        if (xMLAttribute == null)
        {
            return XMLError.XML_NO_ATTRIBUTE;
        }

        return QueryBoolValue(xMLAttribute, value);
    }

    /// <summary>
    /// Asks the document, viewed as a node, for its first child element, passing a null name.
    /// </summary>
    internal static XMLElement* RootElement(XMLDocument* e)
    {
        return FirstChildElement((XMLNode*)e, (sbyte*)null);
    }

    /// <summary>
    /// Copies only the first 32-bit word of the source handle into the target, then returns the
    /// target.
    /// </summary>
    [SpecialName]
    internal static XMLHandle* AssignHandle(XMLHandle* e, XMLHandle* @ref)
    {
        *(int*)e = *(int*)@ref;
        return e;
    }

    [SpecialName]
    internal static XMLConstHandle* AssignConstHandle(XMLConstHandle* e, XMLConstHandle* @ref)
    {
        *(int*)e = *(int*)@ref;
        return e;
    }

    /// <summary>
    /// Releases the exception held through this pointer via __ExceptionPtrDestroy.
    /// AssignExceptionPtr below copies with __ExceptionPtrCopy and returns the target.
    /// </summary>
    internal static void DestroyExceptionPtr(std.exception_ptr* e)
    {
        __ExceptionPtrDestroy((void*)e);
    }

    [SpecialName]
    internal static std.exception_ptr* AssignExceptionPtr(std.exception_ptr* e, std.exception_ptr* _Rhs)
    {
        __ExceptionPtrCopy((void*)e, (void*)_Rhs);
        return e;
    }

    /// <summary>
    /// Largest 32-bit signed value, 2147483647.
    /// </summary>
    internal static int IntMax()
    {
        return 2147483647;
    }

    /// <summary>
    /// Placement form: returns _Where unchanged and ignores _Size, so the caller must already own
    /// enough memory at that address.
    /// </summary>
    internal static void* @new(uint _Size, void* _Where)
    {
        return _Where;
    }

    internal static void AssignChar(sbyte* _Left, sbyte* _Right)
    {
        *_Left = *_Right;
    }

    internal static void DestroyContainerBase0(std._Container_base0* e)
    {
    }

    /// <summary>
    /// Writes zero into the target's first word whatever A_0 holds, so nothing is carried over from
    /// the source.
    /// </summary>
    [SpecialName]
    internal static std._Container_base12* AssignContainerBase12(std._Container_base12* e, std._Container_base12* A_0)
    {
        *(int*)e = 0;
        return e;
    }

    /// <summary>
    /// Copies the parent's first word into the iterator's first word. With a null parent, the
    /// iterator keeps whatever it held.
    /// </summary>
    internal static void AdoptIterator(std._Iterator_base12* e, std._Container_base12* _Parent)
    {
        if (_Parent != null)
        {
            *(int*)e = *(int*)_Parent;
        }
    }

    /// <summary>
    /// Releases memory that came from AllocateAligned. Requests of 4096 bytes or more were padded
    /// by 35 bytes and returned at a 32-byte boundary, with the raw block address stored in the 4
    /// bytes just below. This method recomputes the same size, checks that stored address and frees
    /// the raw block; smaller requests are freed directly.
    /// </summary>
    internal static void DeallocateAligned(void* _Ptr, uint _Count, uint _Sz, uint _Align)
    {
        uint num = 0U;
        uint num3 = 0U;
        bool small = false;
        bool valid = false;
        // If _Count * _Sz would overflow, num stays 0 and both flags stay false, so the code below
        // calls the no-return invalid-parameter handler.
        if (_Count <= uint.MaxValue / _Sz)
        {
            num = _Count * _Sz;
            if (num < 4096U)
            {
                small = true;
            }
            else
            {
                // Adds the same 35-byte padding that AllocateAligned used. The comparison catches
                // wrap-around, which again leaves valid false.
                uint num2 = num + 35U;
                if (num2 > num)
                {
                    num = num2;
                    // The user pointer of a padded block is always a multiple of 32, so any other
                    // pointer is rejected.
                    if (((uint)_Ptr & 31U) == 0)
                    {
                        num3 = (uint)(*(int*)((byte*)_Ptr - 4));
                        if (num3 < (uint)_Ptr)
                        {
                            uint num4 = (uint)_Ptr - num3;
                            // Example: a raw block at 0x1004 gives the user pointer 0x1020, so the
                            // stored address is 0x1004 and the distance is 28, inside the allowed
                            // 4 to 35. A distance under 4 would overlap the stored word itself.
                            if (num4 >= 4U && num4 <= 35U)
                            {
                                valid = true;
                            }
                        }
                    }
                }
            }
        }

        if (!small)
        {
            if (!valid)
            {
                _invalid_parameter_noinfo_noreturn();
            }

            // Large blocks are released from their raw start, not from the aligned pointer.
            _Ptr = (void*)num3;
        }

        // For a large block, num is the padded size; a 5000-byte request, for example, becomes
        // 5035, matching what was allocated.
        delete(_Ptr, num);
    }

    /// <summary>
    /// Maps a Win32 error code to an HRESULT. Values that are zero or negative as signed pass
    /// through unchanged; others keep their low 16 bits, ORed into 0x80070000. Example: 5 becomes
    /// 0x80070005, returned as -2147024891.
    /// </summary>
    internal static int HRESULT_FROM_WIN32(uint x)
    {
        uint num = ((int)x <= 0) ? x : ((x & 0xFFFF) | 2147942400u);
        return (int)num;
    }

    /// <summary>
    /// Multiplies in 64 bits so overflow cannot be missed. On overflow it returns a negative error
    /// code and leaves *piResult unchanged. Example: 70000 * 70000 = 4,900,000,000 exceeds
    /// uint.MaxValue and fails, while 60000 * 60000 = 3,600,000,000 fits. AtlMultiplyUInt below is
    /// identical.
    /// </summary>
    internal static int AtlMultiply(uint* piResult, uint iLeft, uint iRight)
    {
        ulong num = (ulong)iLeft * (ulong)iRight;
        if (num > uint.MaxValue)
        {
            return -2147024362;
        }

        *piResult = (uint)num;
        return 0;
    }

    internal static int AtlMultiplyUInt(uint* piResult, uint iLeft, uint iRight)
    {
        ulong num = (ulong)iLeft * (ulong)iRight;
        if (num > uint.MaxValue)
        {
            return -2147024362;
        }

        *piResult = (uint)num;
        return 0;
    }

    /// <summary>
    /// Raises a structured exception with no arguments.
    /// </summary>
    internal static void AtlRaiseException(uint dwExceptionCode, uint dwExceptionFlags)
    {
        RaiseException(dwExceptionCode, dwExceptionFlags, 0u, (uint*)null);
    }

    internal static CAtlException* ConstructAtlException(CAtlException* e, int hr)
    {
        *(int*)e = hr;
        return e;
    }

    /// <summary>
    /// Converts GetLastError with the same mapping as HRESULT_FROM_WIN32, written inline, and
    /// throws the result through AtlThrow.
    /// </summary>
    internal static void AtlThrowLastWin32()
    {
        uint lastError = GetLastError();
        uint num = ((int)lastError <= 0) ? lastError : ((lastError & 0xFFFF) | 2147942400u);
        AtlThrow((int)num);
    }

    internal static void DestroyComCriticalSection(CComCriticalSection* e)
    {
    }

    /// <summary>
    /// Returns 0 on success. If InitializeCriticalSectionEx returns 0, the result is the last Win32
    /// error mapped as in HRESULT_FROM_WIN32. The section lives at the start of the object.
    /// </summary>
    internal static int InitComCriticalSection(CComCriticalSection* e)
    {
        int result = 0;
        if (InitializeCriticalSectionEx((_RTL_CRITICAL_SECTION*)e, 0u, 0u) == 0)
        {
            uint lastError = GetLastError();
            uint num = ((int)lastError <= 0) ? lastError : ((lastError & 0xFFFF) | 2147942400u);
            result = (int)num;
        }

        return result;
    }

    /// <summary>
    /// Deletes the critical section and always reports 0.
    /// </summary>
    internal static int TermComCriticalSection(CComCriticalSection* e)
    {
        DeleteCriticalSection((_RTL_CRITICAL_SECTION*)e);
        return 0;
    }

    /// <summary>
    /// The module instance handle is the word at offset 4.
    /// </summary>
    internal static HINSTANCE__* GetModuleInstance(CAtlBaseModule* e)
    {
        return (HINSTANCE__*)(*(int*)((byte*)e + 4));
    }

    /// <summary>
    /// Copy-constructs from src. The duplicate is stored into e first, and AtlThrow runs only when
    /// src held a string but the copy came back null. A null source gives a null copy without
    /// throwing.
    /// </summary>
    [SpecialName]
    internal static CComBSTR* ConstructComBstr(CComBSTR* e, CComBSTR* src)
    {
        char* num = CopyBstr(src);
        *(int*)e = (int)num;
        if (*(int*)src != 0 && num == null)
        {
            AtlThrow(-2147024882);
        }

        return e;
    }

    /// <summary>
    /// Returns null for a null source. Otherwise it allocates a new string with
    /// SysAllocStringByteLen and copies SysStringByteLen bytes, so embedded zero characters are
    /// kept.
    /// </summary>
    internal static char* CopyBstr(CComBSTR* e)
    {
        uint num = (uint)(*(int*)e);
        if (num == 0)
        {
            return null;
        }

        return (num == 0) ? SysAllocStringByteLen(null, 0u) : SysAllocStringByteLen((sbyte*)(*(int*)e), SysStringByteLen((char*)num));
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool IsBstrNull(CComBSTR* e)
    {
        return *(int*)e == 0;
    }

    /// <summary>
    /// Zeroes the 16-bit type field before VariantCopy, because VariantCopy clears the destination
    /// first and needs a valid type there. On failure it stores 10 in the type field and the error
    /// code at offset 8, then throws that code.
    /// </summary>
    [SpecialName]
    internal static CComVariant* ConstructComVariant(CComVariant* e, CComVariant* varSrc)
    {
        *(short*)e = 0;
        int num = VariantCopy((tagVARIANT*)e, (tagVARIANT*)varSrc);
        if (num < 0)
        {
            *(short*)e = 10;
            *(int*)((byte*)e + 8) = num;
            AtlThrow(num);
        }

        return e;
    }

    /// <summary>
    /// Returns VariantCopy's result without throwing. CopyVariantOrThrow below records and throws a
    /// failure the same way ConstructComVariant does.
    /// </summary>
    internal static int InternalCopyVariant(CComVariant* e, tagVARIANT* pSrc)
    {
        return VariantCopy((tagVARIANT*)e, pSrc);
    }

    internal static void CopyVariantOrThrow(CComVariant* e, tagVARIANT* pSrc)
    {
        int num = VariantCopy((tagVARIANT*)e, pSrc);
        if (num < 0)
        {
            *(short*)e = 10;
            *(int*)((byte*)e + 8) = num;
            AtlThrow(num);
        }
    }

    /// <summary>
    /// Transfers the handle: it reads the handle from h, zeroes h, then stores the handle into e,
    /// so afterwards only e holds it.
    /// </summary>
    [SpecialName]
    internal static CHandle* MoveHandle(CHandle* e, CHandle* h)
    {
        void* m_h = (void*)(*(int*)h);
        *(int*)h = 0;
        *(int*)e = (int)m_h;
        return e;
    }

    internal static void AttachHandle(CHandle* e, void* h)
    {
        *(int*)e = (int)h;
    }

    /// <summary>
    /// Returns the stored handle and zeroes the field, which hands ownership to the caller.
    /// </summary>
    internal static void* DetachHandle(CHandle* e)
    {
        void* m_h = (void*)(*(int*)e);
        *(int*)e = 0;
        return m_h;
    }

    internal static CAtlReleaseManagedClassFactories* ConstructReleaseManagedClassFactories(CAtlReleaseManagedClassFactories* e)
    {
        return e;
    }

    /// <summary>
    /// Registers ReleaseManagedClassFactories through _atexit_m, so it runs among the module's exit
    /// callbacks.
    /// </summary>
    internal static void RegisterReleaseManagedClassFactories()
    {
        _atexit_m((delegate*<void>)(&ReleaseManagedClassFactories));
    }

    /// <summary>
    /// Moves all three words (offsets 0, 4 and 8) from key to e and zeroes them in key, so key no
    /// longer refers to the handle.
    /// </summary>
    [SpecialName]
    internal static CRegKey* MoveRegKey(CRegKey* e, CRegKey* key)
    {
        uint cachedValue = (uint)(*(int*)((byte*)key + 4));
        int m_pTM = *(int*)((byte*)key + 8);
        int m_hKey = *(int*)key;
        *(int*)key = 0;
        *(int*)((byte*)key + 4) = 0;
        *(int*)((byte*)key + 8) = 0;
        *(int*)e = m_hKey;
        *(int*)((byte*)e + 4) = (int)cachedValue;
        *(int*)((byte*)e + 8) = m_pTM;
        return e;
    }

    /// <summary>
    /// Returns the handle from the first word and zeroes all three words.
    /// </summary>
    internal static HKEY__* DetachRegKey(CRegKey* e)
    {
        int m_hKey = *(int*)e;
        *(int*)e = 0;
        *(int*)((byte*)e + 4) = 0;
        *(int*)((byte*)e + 8) = 0;
        return (HKEY__*)m_hKey;
    }

    /// <summary>
    /// Stores hKey and zeroes the words at offsets 4 and 8.
    /// </summary>
    internal static void AttachRegKey(CRegKey* e, HKEY__* hKey)
    {
        *(int*)e = (int)hKey;
        *(int*)((byte*)e + 4) = 0;
        *(int*)((byte*)e + 8) = 0;
    }

    /// <summary>
    /// Returns a negative error code for a null pointer or when the first word is not 44. Otherwise
    /// it clears the word at offset 28 and returns the result of initializing the critical section
    /// at offset 4.
    /// </summary>
    internal static int AtlWinModuleInit(_ATL_WIN_MODULE70* pWinModule)
    {
        if (pWinModule == null)
        {
            return -2147024809;
        }

        if (*(int*)pWinModule != 44)
        {
            return -2147024809;
        }

        *(int*)((byte*)pWinModule + 28) = 0;
        return InitComCriticalSection((CComCriticalSection*)((byte*)pWinModule + 4));
    }

    /// <summary>
    /// All three heap helpers use the heap handle stored at offset 4 and pass 0 for the flags.
    /// HeapRelease skips a null pointer.
    /// </summary>
    internal static void* HeapAllocate(CWin32Heap* e, uint nBytes)
    {
        return HeapAlloc((void*)(*(int*)((byte*)e + 4)), 0u, nBytes);
    }

    internal static void HeapRelease(CWin32Heap* e, void* p)
    {
        if (p != null)
        {
            HeapFree((void*)(*(int*)((byte*)e + 4)), 0u, p);
        }
    }

    internal static uint HeapGetSize(CWin32Heap* e, void* p)
    {
        return HeapSize((void*)(*(int*)((byte*)e + 4)), 0u, p);
    }

    /// <summary>
    /// Characters begin 16 bytes past the header. GetStringData subtracts the same 16 to go back.
    /// </summary>
    internal static void* StringDataBuffer(CStringData* e)
    {
        return (void*)((byte*)e + 16);
    }

    /// <summary>
    /// The word at offset 12 is a reference count. A negative count marks the data locked; a count
    /// above 1 marks it shared by several strings.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool IsStringDataLocked(CStringData* e)
    {
        return *(int*)((byte*)e + 12) < 0;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool IsStringDataShared(CStringData* e)
    {
        return *(int*)((byte*)e + 12) > 1;
    }

    /// <summary>
    /// Builds the shared empty string: no manager yet, length and allocation 0, reference count 2,
    /// and a zero character at offset 16. Because the count is above 1, IsStringDataShared reports
    /// the data as shared, so PrepareWrite forks it instead of writing into it.
    /// </summary>
    internal static CNilStringData* ConstructNilStringData(CNilStringData* e)
    {
        *(int*)e = 0;
        *(int*)((byte*)e + 12) = 2;
        *(int*)((byte*)e + 4) = 0;
        *(int*)((byte*)e + 8) = 0;
        *(short*)((byte*)e + 16) = 0;
        *(short*)((byte*)e + 18) = 0;
        return e;
    }

    /// <summary>
    /// Stores the manager pointer in the first word.
    /// </summary>
    internal static void SetNilStringManager(CNilStringData* e, IAtlStringMgr* pMgr)
    {
        *(int*)e = (int)pMgr;
    }

    internal static IAtlStringMgr* AsStringManager(CAtlStringMgr* e)
    {
        return (IAtlStringMgr*)e;
    }

    internal static void EmptyInitializer()
    {
    }

    internal static void DestroyAtlStringMgr(CAtlStringMgr* e)
    {
    }

    /// <summary>
    /// This constructor and InitializeStringMgrStatic both call GetStringManagerInstance only for
    /// its effect and discard the result.
    /// </summary>
    internal static ATLImplementationDetails.CAtlStringMgrStaticInitializer* ConstructStringMgrStaticInitializer(ATLImplementationDetails.CAtlStringMgrStaticInitializer* e)
    {
        GetStringManagerInstance();
        return e;
    }

    internal static void InitializeStringMgrStatic()
    {
        GetStringManagerInstance();
    }

    /// <summary>
    /// Returns the text of the first child element with the given name, or "" when there is no such
    /// child.
    /// </summary>
    internal static string GetChildElementText(XMLElement* e, sbyte* name)
    {
        XMLElement* xMLElement = FirstChildElement((XMLNode*)e, name);
        if (xMLElement != null)
        {
            return new string(GetText(xMLElement));
        }

        return "";
    }

    internal static void DestroyCStringW(CStringW* e)
    {
        Empty((CSimpleStringW*)e);
    }

    internal static char* StringCastToPointer(CSimpleStringW* e)
    {
        return (char*)(*(int*)e);
    }

    /// <summary>
    /// Returns a pointer to element nIndex, computed as the data pointer plus 2 * nIndex because
    /// elements are 16-bit. Example: index 3 with data at 0x2000 gives 0x2006. An index below 0, or
    /// not below the count at offset 4, raises a structured exception instead.
    /// </summary>
    internal static ushort* GetArrayItem(CSimpleArrayUInt16* e, int nIndex)
    {
        if (nIndex >= 0 && nIndex < *(int*)((byte*)e + 4))
        {
            return (ushort*)(nIndex * 2 + *(int*)e);
        }

        AtlRaiseException(3221225612u, 1u);
        return null;
    }

    /// <summary>
    /// Frees the data block if there is one, and resets the count (offset 4) and capacity (offset
    /// 8) to zero in either case.
    /// </summary>
    internal static void RemoveAllItems(CSimpleArrayUInt16* e)
    {
        uint num = (uint)(*(int*)e);
        if (num != 0)
        {
            free((void*)num);
            *(int*)e = 0;
        }

        *(int*)((byte*)e + 4) = 0;
        *(int*)((byte*)e + 8) = 0;
    }

    internal static int GetArraySize(CSimpleArrayUInt16* e)
    {
        return *(int*)((byte*)e + 4);
    }

    internal static CSimpleArrayUInt16* ConstructSimpleArray(CSimpleArrayUInt16* e)
    {
        *(int*)e = 0;
        *(int*)((byte*)e + 4) = 0;
        *(int*)((byte*)e + 8) = 0;
        return e;
    }

    /// <summary>
    /// The first word points either at the 128-byte inline buffer at offset 4 or at a heap block,
    /// and only a heap block is freed.
    /// </summary>
    internal static void DestroyW2A(CW2AEX128* e)
    {
        sbyte* pszData = (sbyte*)(*(int*)e);
        if ((int)pszData != (int)((byte*)e + 4))
        {
            free(pszData);
        }
    }

    /// <summary>
    /// Points at the inline buffer before converting, because AllocateHeapBuffer treats that
    /// address as the fixed buffer and uses it to decide whether to allocate.
    /// </summary>
    internal static CW2AEX128* ConstructW2A(CW2AEX128* e, char* psz, uint nCodePage)
    {
        *(int*)e = (int)((byte*)e + 4);
        InitW2A(e, psz, nCodePage);
        return e;
    }

    /// <summary>
    /// Hands the buffer to the caller and zeroes the field, so a later DestroyCharBuffer passes a
    /// zeroed pointer instead of the caller's buffer.
    /// </summary>
    internal static sbyte* ReleaseCharBuffer(msclr.interop.details.CharBuffer* e)
    {
        sbyte* m_ptr = (sbyte*)(*(int*)e);
        *(int*)e = 0;
        return m_ptr;
    }

    internal static sbyte* GetCharBuffer(msclr.interop.details.CharBuffer* e)
    {
        return (sbyte*)(*(int*)e);
    }

    internal static void DestroyCharBuffer(msclr.interop.details.CharBuffer* e)
    {
        DeleteArray((void*)(*(int*)e));
    }

    /// <summary>
    /// Allocates _size bytes with NewArray and stores the pointer. DestroyCharBuffer releases it
    /// with DeleteArray.
    /// </summary>
    internal static msclr.interop.details.CharBuffer* ConstructCharBuffer(msclr.interop.details.CharBuffer* e, uint _size)
    {
        *(int*)e = (int)NewArray(_size);
        return e;
    }

    internal static void DestroyWStringPair(std.WStringCompressedPair* e)
    {
    }

    internal static void DestroyStringPair(std.StringCompressedPair* e)
    {
    }

    internal static void DestroyWStringAlloc(std.WStringAlloc* e)
    {
    }

    internal static void DestroyStringAlloc(std.StringAlloc* e)
    {
    }

    internal static void DestroyWStringVal(std.WStringVal* e)
    {
    }

    internal static void DestroyStringVal(std.StringVal* e)
    {
    }

    /// <summary>
    /// Converts a UTF-16 string to the given code page; a null source leaves a null pointer. The
    /// first attempt sizes the output at four bytes per input unit. If that call fails with last
    /// error 122, the code queries the exact size, resizes the buffer and retries. Any other
    /// failure, or a failed retry, frees a heap buffer and throws the last Win32 error.
    /// </summary>
    internal static void InitW2A(CW2AEX128* e, char* psz, uint nConvertCodePage)
    {
        if (psz == null)
        {
            *(int*)e = 0;
            return;
        }

        char* ptr = psz;
        if (*(short*)psz != 0)
        {
            do
            {
                ptr++;
            }
            while (*(short*)ptr != 0);
        }

        // Counts units up to the terminator and adds 1, so the terminator is converted too.
        // Example: "abc" gives num 4 and num2 16, which fits the 128-byte inline buffer.
        int num = (int)((byte*)ptr - (byte*)psz >> 1) + 1;
        int num2 = num << 2;
        AllocateHeapBuffer((sbyte**)e, num2, (sbyte*)((byte*)e + 4), 128);
        if (WideCharToMultiByte(nConvertCodePage, 0u, psz, num, (sbyte*)(*(int*)e), num2, null, null) == 0)
        {
            if (GetLastError() == 122)
            {
                // With a null output and a zero size, the call returns the number of bytes
                // required instead of converting.
                num2 = WideCharToMultiByte(nConvertCodePage, 0u, psz, num, null, 0, null, null);
                AllocateHeapBuffer((sbyte**)e, num2, (sbyte*)((byte*)e + 4), 128);
                if (WideCharToMultiByte(nConvertCodePage, 0u, psz, num, (sbyte*)(*(int*)e), num2, null, null) != 0)
                {
                    return;
                }
            }

            // Frees only a heap buffer and leaves the inline buffer in place.
            FreeHeapBuffer((sbyte*)(*(int*)e), (sbyte*)((byte*)e + 4), 128);
            AtlThrowLastWin32();
        }
    }

    internal static void DestroyWStringBuffer(std.WStringVal._Bxty* e)
    {
    }

    /// <summary>
    /// The capacity is at offset 20. Wide strings with a capacity of 8 or more keep a heap pointer
    /// in the first word; smaller ones hold up to 7 characters plus the terminator inline at the
    /// object's start. Example: capacity 7 returns the object address itself.
    /// </summary>
    internal static char* WStringPtr(std.WStringVal* e)
    {
        char* result = (char*)e;
        if (*(uint*)((byte*)e + 20) >= 8u)
        {
            result = (char*)(*(int*)e);
        }

        return result;
    }

    internal static std.WStringVal* WStringPairValue(std.WStringCompressedPair* e)
    {
        return (std.WStringVal*)e;
    }

    internal static void DestroyStringBuffer(std.StringVal._Bxty* e)
    {
    }

    /// <summary>
    /// Narrow strings switch to a heap buffer at capacity 16, because the inline area holds up to
    /// 15 bytes plus the terminator. StringPtr below uses the same threshold.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool IsStringLarge(std.StringVal* e)
    {
        return *(uint*)((byte*)e + 20) >= 16u;
    }

    internal static sbyte* StringPtr(std.StringVal* e)
    {
        sbyte* result = (sbyte*)e;
        if (*(uint*)((byte*)e + 20) >= 16u)
        {
            result = (sbyte*)(*(int*)e);
        }

        return result;
    }

    internal static std.CharAllocator* CopyCharAllocator(std.CharAllocator* e, std.CharAllocator* _Al)
    {
        return e;
    }

    internal static std.StringVal* StringPairValue(std.StringCompressedPair* e)
    {
        return (std.StringVal*)e;
    }

    internal static std.StringVal* StringPairValueConst(std.StringCompressedPair* e)
    {
        return (std.StringVal*)e;
    }

    internal static std.CharAllocator* StringPairAllocator(std.StringCompressedPair* e)
    {
        return (std.CharAllocator*)e;
    }

    internal static std.CharAllocator* StringPairAllocatorConst(std.StringCompressedPair* e)
    {
        return (std.CharAllocator*)e;
    }

    internal static void InitStringPair(std.StringCompressedPair* e)
    {
    }

    /// <summary>
    /// Frees a heap buffer of capacity + 1 units and returns the string to the empty inline state:
    /// length 0 at offset 16, capacity 7 at offset 20 and a zero terminator. TidyString below does
    /// the same for narrow strings, with capacity 15.
    /// </summary>
    internal static void TidyWString(std.WideString* e)
    {
        uint num = *(uint*)((byte*)e + 20);
        if (num >= 8u)
        {
            // The +1 counts the terminator and matches the allocation size, so DeallocateAligned
            // recomputes the same padded size.
            DeallocateAligned((void*)(*(int*)e), num + 1, 2u, 2u);
        }

        *(int*)((byte*)e + 16) = 0;
        *(int*)((byte*)e + 20) = 7;
        *(short*)e = 0;
    }

    internal static void TidyString(std.NarrowString* e)
    {
        uint num = *(uint*)((byte*)e + 20);
        if (num >= 16u)
        {
            DeallocateAligned((void*)(*(int*)e), num + 1, 1u, 1u);
        }

        *(int*)((byte*)e + 16) = 0;
        *(int*)((byte*)e + 20) = 15;
        *(sbyte*)e = 0;
    }

    /// <summary>
    /// Returns a fixed limit rather than a computed one. Compare CharAllocatorMaxSize
    /// (uint.MaxValue) and WStringMaxSize (2147483646).
    /// </summary>
    internal static uint StringMaxSize(std.NarrowString* e)
    {
        return 2147483647u;
    }

    /// <summary>
    /// Returns the left pointer when the values are equal; MinOf also returns the left one on a
    /// tie.
    /// </summary>
    internal static uint* MaxOf(uint* _Left, uint* _Right)
    {
        return (*_Left >= *_Right) ? _Left : _Right;
    }

    /// <summary>
    /// Byte strings use an element size and alignment of 1, so only requests of 4096 bytes or more
    /// take the padded path in AllocateAligned.
    /// </summary>
    internal static sbyte* AllocateChars(std.CharAllocator* e, uint _Count)
    {
        return (sbyte*)AllocateAligned(_Count, 1u, 1u);
    }

    internal static void DeallocateChars(std.CharAllocator* e, sbyte* _Ptr, uint _Count)
    {
        DeallocateAligned(_Ptr, _Count, 1u, 1u);
    }

    /// <summary>
    /// Steps back over the 16-byte header that precedes the characters of every string.
    /// </summary>
    internal static CStringData* GetStringData(CSimpleStringW* e)
    {
        return (CStringData*)(*(int*)e - 16);
    }

    internal static std.WStringVal* WStringAllocValue(std.WStringAlloc* e)
    {
        return (std.WStringVal*)e;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool IsWStringLarge(std.WStringVal* e)
    {
        return *(uint*)((byte*)e + 20) >= 8u;
    }

    internal static std.WCharAllocator* CopyWCharAllocator(std.WCharAllocator* e, std.WCharAllocator* _Al)
    {
        return e;
    }

    internal static std.WStringVal* WStringPairValueConst(std.WStringCompressedPair* e)
    {
        return (std.WStringVal*)e;
    }

    internal static std.WCharAllocator* WStringPairAllocator(std.WStringCompressedPair* e)
    {
        return (std.WCharAllocator*)e;
    }

    internal static std.WCharAllocator* WStringPairAllocatorConst(std.WStringCompressedPair* e)
    {
        return (std.WCharAllocator*)e;
    }

    internal static void InitWStringPair(std.WStringCompressedPair* e)
    {
    }

    internal static std.StringVal* StringAllocValue(std.StringAlloc* e)
    {
        return (std.StringVal*)e;
    }

    internal static std.StringVal* StringAllocValueConst(std.StringAlloc* e)
    {
        return (std.StringVal*)e;
    }

    internal static std.CharAllocator* StringAllocAllocator(std.StringAlloc* e)
    {
        return (std.CharAllocator*)e;
    }

    internal static std.CharAllocator* StringAllocAllocatorConst(std.StringAlloc* e)
    {
        return (std.CharAllocator*)e;
    }

    internal static uint CharAllocatorMaxSize(std.CharAllocator* A_0)
    {
        return uint.MaxValue;
    }

    internal static void DeallocateWChars(std.WCharAllocator* e, char* _Ptr, uint _Count)
    {
        DeallocateAligned(_Ptr, _Count, 2u, 2u);
    }

    internal static void AssignWChar(char* _Left, char* _Right)
    {
        *(ushort*)_Left = *(ushort*)_Right;
    }

    internal static std.WStringVal* WStringAllocValueConst(std.WStringAlloc* e)
    {
        return (std.WStringVal*)e;
    }

    internal static std.WCharAllocator* WStringAllocAllocator(std.WStringAlloc* e)
    {
        return (std.WCharAllocator*)e;
    }

    internal static std.WCharAllocator* WStringAllocAllocatorConst(std.WStringAlloc* e)
    {
        return (std.WCharAllocator*)e;
    }

    internal static uint WStringMaxSize(std.WideString* e)
    {
        return 2147483646u;
    }

    internal static char* AllocateWChars(std.WCharAllocator* e, uint _Count)
    {
        return (char*)AllocateAligned(_Count, 2u, 2u);
    }

    internal static uint WCharAllocatorMaxSize(std.WCharAllocator* A_0)
    {
        return 2147483647u;
    }

    /// <summary>
    /// Checks for overflow before adding, using uint.MaxValue - tLeft &lt; tRight. Example:
    /// 0xFFFFFFF0 + 0x20 fails with a negative code and leaves *ptResult unchanged, while
    /// 0xFFFFFFF0 + 0x0F succeeds. AtlAddUInt below is identical.
    /// </summary>
    internal static int AtlAdd(uint* ptResult, uint tLeft, uint tRight)
    {
        if (uint.MaxValue - tLeft < tRight)
        {
            return -2147024362;
        }

        *(int*)ptResult = (int)(tLeft + tRight);
        return 0;
    }

    /// <summary>
    /// Each trace category constructor ignores the name and returns the object unchanged.
    /// </summary>
    internal static TraceCategory01* ConstructTraceCategory(TraceCategory01* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory02* ConstructTraceCategory(TraceCategory02* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory03* ConstructTraceCategory(TraceCategory03* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory04* ConstructTraceCategory(TraceCategory04* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory05* ConstructTraceCategory(TraceCategory05* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory06* ConstructTraceCategory(TraceCategory06* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory07* ConstructTraceCategory(TraceCategory07* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory08* ConstructTraceCategory(TraceCategory08* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory09* ConstructTraceCategory(TraceCategory09* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory10* ConstructTraceCategory(TraceCategory10* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory11* ConstructTraceCategory(TraceCategory11* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory12* ConstructTraceCategory(TraceCategory12* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory13* ConstructTraceCategory(TraceCategory13* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory14* ConstructTraceCategory(TraceCategory14* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory15* ConstructTraceCategory(TraceCategory15* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory16* ConstructTraceCategory(TraceCategory16* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory17* ConstructTraceCategory(TraceCategory17* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory18* ConstructTraceCategory(TraceCategory18* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory19* ConstructTraceCategory(TraceCategory19* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory20* ConstructTraceCategory(TraceCategory20* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory21* ConstructTraceCategory(TraceCategory21* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory22* ConstructTraceCategory(TraceCategory22* e, char* pszCategoryName)
    {
        return e;
    }

    internal static TraceCategory23* ConstructTraceCategory(TraceCategory23* e, char* pszCategoryName)
    {
        return e;
    }

    internal static int AtlAddUInt(uint* ptResult, uint tLeft, uint tRight)
    {
        if (uint.MaxValue - tLeft < tRight)
        {
            return -2147024362;
        }

        *(int*)ptResult = (int)(tLeft + tRight);
        return 0;
    }

    internal static void DestroySimpleArray(CSimpleArrayUInt16* e)
    {
        RemoveAllItems(e);
    }

    /// <summary>
    /// Signed add guarded by 2147483647 - tLeft &lt; tRight. Example: 2147483600 + 100 fails, while
    /// 2147483600 + 47 gives 2147483647.
    /// </summary>
    internal static int AtlAddInt(int* ptResult, int tLeft, int tRight)
    {
        if (2147483647 - tLeft < tRight)
        {
            return -2147024362;
        }

        *ptResult = tLeft + tRight;
        return 0;
    }

    /// <summary>
    /// Rounds n up to a multiple of nAlign, which must be a power of two for the mask to work.
    /// Example: n 13 with nAlign 8 gives (8 + 13 - 1) &amp; ~7 = 16, and n 16 stays 16.
    /// </summary>
    internal static int AlignUp(int n, uint nAlign)
    {
        return (int)(nAlign + n - 1) & ~((int)nAlign - 1);
    }

    /// <summary>
    /// Frees the buffer only when it is not the fixed one; nFixedBufferLength is not consulted.
    /// </summary>
    internal static void FreeHeapBuffer(sbyte* pBuff, sbyte* pszFixedBuffer, int nFixedBufferLength)
    {
        if (pBuff != pszFixedBuffer)
        {
            free(pBuff);
        }
    }

    internal static uint* MinOf(uint* _Left, uint* _Right)
    {
        return (*_Right >= *_Left) ? _Left : _Right;
    }

    internal static sbyte* UnfancyChar(sbyte* _Ptr)
    {
        return _Ptr;
    }

    /// <summary>
    /// Resizes a buffer that is either the caller's fixed buffer or a heap block, and throws for a
    /// negative length or null pointers. Starting from the fixed buffer, a length above the fixed
    /// size allocates a zeroed heap block; otherwise the fixed buffer stays. Starting from a heap
    /// block, a larger length resizes it with _recalloc, while a length that fits frees the block
    /// and returns to the fixed buffer without copying its content.
    /// </summary>
    internal static void AllocateHeapBuffer(sbyte** ppBuff, int nLength, sbyte* pszFixedBuffer, int nFixedBufferLength)
    {
        if (ppBuff == null)
        {
            AtlThrow(-2147024809);
        }

        if (nLength < 0)
        {
            AtlThrow(-2147024809);
        }

        if (pszFixedBuffer == null)
        {
            AtlThrow(-2147024809);
        }

        uint num = (uint)(*(int*)ppBuff);
        // Example with a 128-byte fixed buffer: a length of 16 keeps the fixed buffer, while a
        // length of 300 allocates 300 zeroed bytes.
        if ((int)num == (int)pszFixedBuffer)
        {
            if (nLength > nFixedBufferLength)
            {
                *ppBuff = (sbyte*)calloc((uint)nLength, 1u);
            }
            else
            {
                *ppBuff = pszFixedBuffer;
            }
        }
        else if (nLength > nFixedBufferLength)
        {
            sbyte* ptr = (sbyte*)_recalloc((void*)num, (uint)nLength, 1u);
            if (ptr == null)
            {
                AtlThrow(-2147024882);
            }

            *ppBuff = ptr;
        }
        else
        {
            free((void*)num);
            *ppBuff = pszFixedBuffer;
        }

        // Catches a failed calloc from the first branch.
        if (*ppBuff == null)
        {
            AtlThrow(-2147024882);
        }
    }

    internal static char* UnfancyWChar(char* _Ptr)
    {
        return _Ptr;
    }

    internal static char** MoveWCharPtr(char** _Val)
    {
        return _Val;
    }

    internal static void DestroyWCharPtr(std.WCharAllocator* __unnamed000, char** _Ptr)
    {
    }

    internal static sbyte** MoveCharPtr(sbyte** _Val)
    {
        return _Val;
    }

    internal static void DestroyCharPtr(std.CharAllocator* __unnamed000, sbyte** _Ptr)
    {
    }

    internal static void ConstructCharPtr(std.CharAllocator* __unnamed000, sbyte** _Ptr, sbyte** e)
    {
        *(int*)_Ptr = *(int*)e;
    }

    internal static void* AllocateAligned(uint _Count, uint _Sz, uint _Align)
    {
        if (_Count == 0)
        {
            return null;
        }

        if (uint.MaxValue / _Sz < _Count)
        {
            ThrowBadArrayLength();
        }

        uint num = _Count * _Sz;
        if (num >= 4096)
        {
            uint num2 = num + 35;
            // Wrap-around check on the padded size.
            if (num2 <= num)
            {
                ThrowBadArrayLength();
            }

            uint num3 = (uint)@new(num2);
            if (num3 == 0)
            {
                _invalid_parameter_noinfo_noreturn();
            }

            // Rounding (raw + 35) down to a multiple of 32 always leaves 4 to 35 bytes before the
            // result. Example: raw 0x1000 gives 0x1020, a distance of 32; raw 0x1004 also gives
            // 0x1020, a distance of 28.
            void* result = (void*)((num3 + 35) & 0xFFFFFFE0);
            *(int*)((byte*)result - 4) = (int)num3;
            return result;
        }

        void* result2 = @new(num);
        if (result2 == null)
        {
            _invalid_parameter_noinfo_noreturn();
        }

        return result2;
    }

    internal static void ConstructWCharPtr(std.WCharAllocator* __unnamed000, char** _Ptr, char** e)
    {
        *(int*)_Ptr = *(int*)e;
    }

    /// <summary>
    /// Allocates exactly _Bytes; _Align is not used.
    /// </summary>
    internal static void* AllocateBytes(uint _Bytes, uint _Align)
    {
        void* result = @new(_Bytes);
        if (result == null)
        {
            _invalid_parameter_noinfo_noreturn();
        }

        return result;
    }

    internal static void ThrowBadArrayLength()
    {
        ThrowBadAlloc();
    }

    /// <summary>
    /// Counts 16-bit units up to the terminator, counting 0 for a null source, and passes the
    /// pointer and count to SetString. Example: "hi" spans 4 bytes, which shifts right once to a
    /// length of 2. ConstructSimpleString and the one-argument SetString below repeat this count.
    /// </summary>
    internal static CStringW* ConstructCStringW(CStringW* e, char* pszSrc)
    {
        int num;
        if (pszSrc == null)
        {
            num = 0;
        }
        else
        {
            char* ptr = pszSrc;
            if (*(short*)pszSrc != 0)
            {
                do
                {
                    ptr++;
                }
                while (*(short*)ptr != 0);
            }

            num = (int)((byte*)ptr - (byte*)pszSrc >> 1);
        }

        SetString((CSimpleStringW*)e, pszSrc, num);
        return e;
    }

    internal static IAtlStringMgr* GetDefaultManager()
    {
        return GetStringManagerInstance();
    }

    /// <summary>
    /// Stores the address just past the 16-byte header, which is where the string's first word must
    /// point.
    /// </summary>
    internal static void AttachStringData(CSimpleStringW* e, CStringData* pData)
    {
        *(int*)e = (int)((byte*)pData + 16);
    }

    internal static CSimpleStringW* ConstructSimpleString(CSimpleStringW* e, char* pszSrc)
    {
        int num;
        if (pszSrc == null)
        {
            num = 0;
        }
        else
        {
            char* ptr = pszSrc;
            if (*(short*)pszSrc != 0)
            {
                do
                {
                    ptr++;
                }
                while (*(short*)ptr != 0);
            }

            num = (int)((byte*)ptr - (byte*)pszSrc >> 1);
        }

        SetString(e, pszSrc, num);
        return e;
    }

    internal static std.WStringVal._Bxty* ConstructWStringBuffer(std.WStringVal._Bxty* e)
    {
        return e;
    }

    internal static std.StringVal._Bxty* ConstructStringBuffer(std.StringVal._Bxty* e)
    {
        return e;
    }

    internal static void SetString(CSimpleStringW* e, char* pszSrc)
    {
        int num;
        if (pszSrc == null)
        {
            num = 0;
        }
        else
        {
            char* ptr = pszSrc;
            if (*(short*)pszSrc != 0)
            {
                do
                {
                    ptr++;
                }
                while (*(short*)ptr != 0);
            }

            num = (int)((byte*)ptr - (byte*)pszSrc >> 1);
        }

        SetString(e, pszSrc, num);
    }

    /// <summary>
    /// Length in 16-bit units, excluding the terminator; a null pointer gives 0.
    /// </summary>
    internal static int StringLength(char* psz)
    {
        if (psz == null)
        {
            return 0;
        }

        char* ptr = psz;
        if (*(short*)psz != 0)
        {
            do
            {
                ptr++;
            }
            while (*(short*)ptr != 0);
        }

        return (int)((byte*)ptr - (byte*)psz >> 1);
    }

    /// <summary>
    /// Counts are in characters and are doubled into bytes. The result of MemCopySafe is discarded,
    /// so a failure shows only through errno and the invalid-parameter handler. CopyCharsOverlapped
    /// does the same through MemMoveSafe.
    /// </summary>
    internal static void CopyChars(char* pchDest, uint nDestLen, char* pchSrc, int nChars)
    {
        MemCopySafe(pchDest, nDestLen << 1, pchSrc, (uint)(nChars << 1));
    }

    internal static void CopyCharsOverlapped(char* pchDest, uint nDestLen, char* pchSrc, int nChars)
    {
        MemMoveSafe(pchDest, nDestLen << 1, pchSrc, (uint)(nChars << 1));
    }

    internal static char* GetString(CSimpleStringW* e)
    {
        return (char*)(*(int*)e);
    }

    internal static char* GetBuffer(CSimpleStringW* e, int nMinBufferLength)
    {
        return PrepareWrite(e, nMinBufferLength);
    }

    /// <summary>
    /// Returns a writable buffer of at least nLength characters; a negative length throws.
    /// </summary>
    internal static char* PrepareWrite(CSimpleStringW* e, int nLength)
    {
        if (nLength < 0)
        {
            AtlThrow(-2147024809);
        }

        CStringData* ptr = (CStringData*)(*(int*)e - 16);
        // One test covers both slow cases: the OR is negative when the reference count at offset
        // 12 exceeds 1 or the allocation at offset 8 is below nLength. Example: count 1,
        // allocation 20 and need 10 give 0 | 10, so the current buffer is used; count 2 gives -1
        // and goes to PrepareWrite2. A locked count of -1 gives 2, which does not force the slow
        // path.
        if (((1 - *(int*)((byte*)ptr + 12)) | (*(int*)((byte*)ptr + 8) - nLength)) < 0)
        {
            PrepareWrite2(e, nLength);
        }

        return (char*)(*(int*)e);
    }

    /// <summary>
    /// Never shrinks below the current length at offset 4, so existing text survives. Shared data
    /// is forked into a private copy, and a private buffer that is too small is reallocated.
    /// </summary>
    internal static void PrepareWrite2(CSimpleStringW* e, int nLength)
    {
        CStringData* ptr = (CStringData*)(*(int*)e - 16);
        int num = *(int*)((byte*)ptr + 4);
        int num2 = ((num > nLength) ? num : nLength);
        nLength = num2;
        if (*(int*)((byte*)ptr + 12) > 1)
        {
            Fork(e, nLength);
            return;
        }

        int num3 = *(int*)((byte*)ptr + 8);
        if (num3 < nLength)
        {
            int num4 = num3;
            // Growth is 1 MiB at a time once the allocation is above 1 GiB and by half below that,
            // but never less than nLength. Example: an allocation of 100 that needs 120 grows to
            // 150, and one that needs 200 grows to 200.
            if (num4 > 1073741824)
            {
                num4 += 1048576;
            }
            else
            {
                num4 = num4 / 2 + num4;
            }

            int num5 = ((num4 >= nLength) ? num4 : nLength);
            num4 = num5;
            Reallocate(e, num4);
        }
    }

    internal static void ThrowMemoryException()
    {
        AtlThrow(-2147024882);
    }

    /// <summary>
    /// Copies a null-terminated byte string into a new zeroed block of length + 1 bytes and throws
    /// bad-alloc if allocation fails. The other two parameters are unused.
    /// </summary>
    internal static sbyte* DuplicateString(sbyte* _Ptr, sbyte* __unnamed001, _Cvtvec* __unnamed002)
    {
        sbyte* ptr = _Ptr;
        if (*_Ptr != 0)
        {
            do
            {
                ptr++;
            }
            while (*ptr != 0);
        }

        uint num = (uint)(int)(ptr - _Ptr + 1);
        sbyte* ptr2 = (sbyte*)calloc(num, 1u);
        if (ptr2 == null)
        {
            ThrowBadAlloc();
        }

        if (num > 0)
        {
            // num2 is the distance from the source to the copy, so _Ptr[num2] is the byte in the
            // copy that matches *_Ptr. Example: "ab" copies 3 bytes, including the terminator.
            int num2 = (int)((byte*)ptr2 - (byte*)_Ptr);
            do
            {
                _Ptr[num2] = *_Ptr;
                num--;
                _Ptr++;
            }
            while (num > 0);
        }

        return ptr2;
    }

    internal static std.CharAllocator* ForwardCharAllocator(std.CharAllocator* _Arg)
    {
        return _Arg;
    }

    internal static std.WCharAllocator* ForwardWCharAllocator(std.WCharAllocator* _Arg)
    {
        return _Arg;
    }

    internal static sbyte** ForwardCharPtr(sbyte** _Arg)
    {
        return _Arg;
    }

    internal static char** ForwardWCharPtr(char** _Arg)
    {
        return _Arg;
    }

    /// <summary>
    /// Text-span layout: flags at offset 0, start at 4 and end at 8. Flag 0x200 marks a start
    /// buffer that the span must delete itself.
    /// </summary>
    internal static StrPair* ConstructStrPair(StrPair* e)
    {
        *(int*)e = 0;
        *(int*)((byte*)e + 4) = 0;
        *(int*)((byte*)e + 8) = 0;
        return e;
    }

    /// <summary>
    /// Frees an owned buffer before overwriting the span. The new flags always carry bit 0x100 in
    /// addition to the caller's flags.
    /// </summary>
    internal static void SetStrPair(StrPair* e, sbyte* start, sbyte* end, int flags)
    {
        if ((*(int*)e & 0x200) != 0)
        {
            DeleteArray((void*)(*(int*)((byte*)e + 4)));
        }

        *(int*)((byte*)e + 4) = (int)start;
        *(int*)((byte*)e + 8) = (int)end;
        *(int*)e = flags | 0x100;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool IsStrPairEmpty(StrPair* e)
    {
        return *(int*)((byte*)e + 4) == *(int*)((byte*)e + 8);
    }

    /// <summary>
    /// Points at the given string without owning it: the flags are 0, so the string is never
    /// deleted, and end is 0.
    /// </summary>
    internal static void SetInternedStr(StrPair* e, sbyte* str)
    {
        if ((*(int*)e & 0x200) != 0)
        {
            DeleteArray((void*)(*(int*)((byte*)e + 4)));
        }

        *(int*)e = 0;
        *(int*)((byte*)e + 8) = 0;
        *(int*)((byte*)e + 4) = (int)str;
    }

    /// <summary>
    /// Default visitor callbacks accept every node by returning true.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool VisitEnter(XMLVisitor* e, XMLDocument* A_0)
    {
        return true;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool VisitExit(XMLVisitor* e, XMLDocument* A_0)
    {
        return true;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool VisitEnter(XMLVisitor* e, XMLElement* A_0, XMLAttribute* A_1)
    {
        return true;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool VisitExit(XMLVisitor* e, XMLElement* A_0)
    {
        return true;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool Visit(XMLVisitor* e, XMLDeclaration* A_0)
    {
        return true;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool Visit(XMLVisitor* e, XMLText* A_0)
    {
        return true;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool Visit(XMLVisitor* e, XMLComment* A_0)
    {
        return true;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool Visit(XMLVisitor* e, XMLUnknown* A_0)
    {
        return true;
    }

    /// <summary>
    /// Advances past whitespace and returns a pointer to the first other byte. A byte with the high
    /// bit set stops the scan without reaching isspace, and a zero byte is not whitespace, so the
    /// scan halts at the terminator. SkipWhiteSpaceConst below is the same loop.
    /// </summary>
    internal static sbyte* SkipWhiteSpace(sbyte* p)
    {
        sbyte c = *p;
        if ((byte)(c & 0x80) == 0)
        {
            while (isspace(c) != 0)
            {
                p = (sbyte*)((byte*)p + 1);
                c = *p;
                if ((byte)(c & 0x80) != 0)
                {
                    break;
                }
            }
        }

        return p;
    }

    internal static sbyte* SkipWhiteSpaceConst(sbyte* p)
    {
        sbyte c = *p;
        if ((byte)(c & 0x80) == 0)
        {
            while (isspace(c) != 0)
            {
                p = (sbyte*)((byte*)p + 1);
                c = *p;
                if ((byte)(c & 0x80) != 0)
                {
                    break;
                }
            }
        }

        return p;
    }

    /// <summary>
    /// True only for a byte under 0x80 that isspace accepts.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool IsWhiteSpace(sbyte p)
    {
        int num = (((byte)p & 0x80u) == 0 && isspace((byte)p) != 0) ? 1 : 0;
        return num != 0;
    }

    /// <summary>
    /// A name may start with any byte of 128 or more, a letter, ':' (58) or '_' (95). IsNameChar
    /// also accepts digits, '.' (46) and '-' (45).
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool IsNameStartChar(byte ch)
    {
        int num = ((ch >= 128 || isalpha(ch) != 0 || ch == 58 || ch == 95) ? 1 : 0);
        return num != 0;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool IsNameChar(byte ch)
    {
        int num = ((!IsNameStartChar(ch) && isdigit(ch) == 0 && ch != 46 && ch != 45) ? 0 : 1);
        return num != 0;
    }

    /// <summary>
    /// Reports equal when both pointers are the same, when the first nChar characters match, or
    /// when both strings end together before nChar. Example: "ab" against "abc" with nChar
    /// int.MaxValue stops at count 2 with 'c' left, so it returns false; with nChar 2 the count
    /// equals nChar, so it returns true.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool StringEqual(sbyte* p, sbyte* q, int nChar)
    {
        int count = 0;
        if (p == q)
        {
            return true;
        }

        sbyte c = *p;
        if (c != 0)
        {
            do
            {
                sbyte c2 = *q;
                if (c2 == 0 || c != c2 || count >= nChar)
                {
                    break;
                }

                p = (sbyte*)((byte*)p + 1);
                q = (sbyte*)((byte*)q + 1);
                count++;
                c = *p;
            }
            while (c != 0);
        }

        if (count != nChar)
        {
            if (*p != 0 || *q != 0)
            {
                return false;
            }
        }

        return true;
    }

    /// <summary>
    /// Returns 0x80, a nonzero value, for any byte with the high bit set.
    /// </summary>
    internal static int IsUtf8Continuation(sbyte p)
    {
        return p & 0x80;
    }

    /// <summary>
    /// Node links: the owning document is at offset 4, the parent at 8, the first child at 24 and
    /// the next sibling at 36.
    /// </summary>
    internal static XMLDocument* GetDocument(XMLNode* e)
    {
        return (XMLDocument*)(*(int*)((byte*)e + 4));
    }

    /// <summary>
    /// The base-node conversions all return null. The typed overloads further down return their
    /// argument unchanged.
    /// </summary>
    internal static XMLElement* ToElement(XMLNode* e)
    {
        return null;
    }

    internal static XMLText* ToText(XMLNode* e)
    {
        return null;
    }

    internal static XMLComment* ToComment(XMLNode* e)
    {
        return null;
    }

    internal static XMLDocument* ToDocument(XMLNode* e)
    {
        return null;
    }

    internal static XMLDeclaration* ToDeclaration(XMLNode* e)
    {
        return null;
    }

    internal static XMLUnknown* ToUnknown(XMLNode* e)
    {
        return null;
    }

    internal static XMLElement* ToElementConst(XMLNode* e)
    {
        return null;
    }

    internal static XMLText* ToTextConst(XMLNode* e)
    {
        return null;
    }

    internal static XMLComment* ToCommentConst(XMLNode* e)
    {
        return null;
    }

    internal static XMLDocument* ToDocumentConst(XMLNode* e)
    {
        return null;
    }

    internal static XMLDeclaration* ToDeclarationConst(XMLNode* e)
    {
        return null;
    }

    internal static XMLUnknown* ToUnknownConst(XMLNode* e)
    {
        return null;
    }

    internal static XMLNode* GetParent(XMLNode* e)
    {
        return (XMLNode*)(*(int*)((byte*)e + 8));
    }

    internal static XMLNode* GetFirstChild(XMLNode* e)
    {
        return (XMLNode*)(*(int*)((byte*)e + 24));
    }

    internal static XMLNode* GetFirstChildConst(XMLNode* e)
    {
        return (XMLNode*)(*(int*)((byte*)e + 24));
    }

    internal static XMLNode* GetNextSibling(XMLNode* e)
    {
        return (XMLNode*)(*(int*)((byte*)e + 36));
    }

    internal static XMLText* ToText(XMLText* e)
    {
        return e;
    }

    internal static XMLText* ToTextConst(XMLText* e)
    {
        return e;
    }

    /// <summary>
    /// The CData flag is the byte at offset 44.
    /// </summary>
    internal static void SetCData(XMLText* e, [MarshalAs(UnmanagedType.U1)] bool isCData)
    {
        *(bool*)((byte*)e + 44) = isCData;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool IsCData(XMLText* e)
    {
        return *((byte*)e + 44) != 0;
    }

    internal static XMLComment* ToComment(XMLComment* e)
    {
        return e;
    }

    internal static XMLComment* ToCommentConst(XMLComment* e)
    {
        return e;
    }

    internal static XMLDeclaration* ToDeclaration(XMLDeclaration* e)
    {
        return e;
    }

    internal static XMLDeclaration* ToDeclarationConst(XMLDeclaration* e)
    {
        return e;
    }

    internal static XMLUnknown* ToUnknown(XMLUnknown* e)
    {
        return e;
    }

    internal static XMLUnknown* ToUnknownConst(XMLUnknown* e)
    {
        return e;
    }

    internal static XMLAttribute* NextAttribute(XMLAttribute* e)
    {
        return (XMLAttribute*)(*(int*)((byte*)e + 28));
    }

    /// <summary>
    /// Element names share the span at offset 12 with node values, so SetElementName goes through
    /// SetValue.
    /// </summary>
    internal static sbyte* ElementName(XMLElement* e)
    {
        return GetStr((StrPair*)((byte*)e + 12));
    }

    internal static void SetElementName(XMLElement* e, sbyte* str, [MarshalAs(UnmanagedType.U1)] bool staticMem)
    {
        SetValue((XMLNode*)e, str, staticMem);
    }

    internal static XMLElement* ToElement(XMLElement* e)
    {
        return e;
    }

    internal static XMLElement* ToElementConst(XMLElement* e)
    {
        return e;
    }

    /// <summary>
    /// Finds or creates the attribute, then copies value into its value span at offset 16.
    /// </summary>
    internal static void SetAttribute(XMLElement* e, sbyte* name, sbyte* value)
    {
        SetStr((StrPair*)((byte*)FindOrCreateAttribute(e, name) + 16), value, 0);
    }

    /// <summary>
    /// The attribute list head is at offset 48. The closing type is at offset 44, where ParseDeep
    /// stores 2 for a tag that began with '/'.
    /// </summary>
    internal static XMLAttribute* FirstAttribute(XMLElement* e)
    {
        return (XMLAttribute*)(*(int*)((byte*)e + 48));
    }

    internal static int ClosingType(XMLElement* e)
    {
        return *(int*)((byte*)e + 44);
    }

    internal static XMLDocument* ToDocument(XMLDocument* e)
    {
        return e;
    }

    internal static XMLDocument* ToDocumentConst(XMLDocument* e)
    {
        return e;
    }

    /// <summary>
    /// Document settings: byte 45 holds entity processing, byte 44 whether a BOM was seen, word 48
    /// the error code (nonzero means an error) and word 52 the whitespace mode.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool ProcessEntities(XMLDocument* e)
    {
        return *((byte*)e + 45) != 0;
    }

    internal static Whitespace WhitespaceMode(XMLDocument* e)
    {
        return (Whitespace)(*(int*)((byte*)e + 52));
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool HasBom(XMLDocument* e)
    {
        return *((byte*)e + 44) != 0;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool HasError(XMLDocument* e)
    {
        return *(int*)((byte*)e + 48) != 0;
    }

    /// <summary>
    /// For documents, these return null and false respectively.
    /// </summary>
    internal static XMLNode* ShallowCloneDocument(XMLDocument* e, XMLDocument* A_0)
    {
        return null;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool ShallowEqualDocument(XMLDocument* e, XMLNode* A_0)
    {
        return false;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool VisitEnter(XMLPrinter* e, XMLDocument* A_0)
    {
        return true;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool CompactMode(XMLPrinter* e, XMLElement* A_0)
    {
        // The compact-printing flag is the byte at offset 77, whatever element is passed.
        return *((byte*)e + 77) != 0;
    }

    /// <summary>
    /// Placement-delete counterpart; it does nothing.
    /// </summary>
    internal static void delete(void* A_0, void* A_1)
    {
    }

    /// <summary>
    /// Frees an owned buffer and zeroes all three words. ResetStrPair below does the same.
    /// </summary>
    internal static void DestroyStrPair(StrPair* e)
    {
        if ((*(int*)e & 0x200) != 0)
        {
            DeleteArray((void*)(*(int*)((byte*)e + 4)));
        }

        *(int*)e = 0;
        *(int*)((byte*)e + 4) = 0;
        *(int*)((byte*)e + 8) = 0;
    }

    internal static void ResetStrPair(StrPair* e)
    {
        if ((*(int*)e & 0x200) != 0)
        {
            DeleteArray((void*)(*(int*)((byte*)e + 4)));
        }

        *(int*)e = 0;
        *(int*)((byte*)e + 4) = 0;
        *(int*)((byte*)e + 8) = 0;
    }

    /// <summary>
    /// Scans for endTag. When found, it sets the span to the text before the tag, with strFlags
    /// plus 0x100, and returns the address after the end tag. Reaching the terminator first returns
    /// null and leaves the span as it was. Example: "abc--&gt;rest" with endTag "--&gt;" sets the
    /// span to "abc" and returns a pointer to "rest".
    /// </summary>
    internal static sbyte* ParseText(StrPair* e, sbyte* @in, sbyte* endTag, int strFlags)
    {
        sbyte* start = @in;
        sbyte c = *endTag;
        sbyte first = c;
        sbyte* ptr = endTag;
        if (c != 0)
        {
            do
            {
                ptr++;
            }
            while (*ptr != 0);
        }

        uint nChar = (uint)(int)(ptr - endTag);
        sbyte c2 = *@in;
        if (c2 != 0)
        {
            do
            {
                // Checks the first byte before calling strncmp, so most positions cost one
                // comparison.
                if (c2 == first && strncmp(@in, endTag, nChar) == 0)
                {
                    if ((*(int*)e & 0x200) != 0)
                    {
                        DeleteArray((void*)(*(int*)((byte*)e + 4)));
                    }

                    *(int*)((byte*)e + 4) = (int)start;
                    *(int*)((byte*)e + 8) = (int)@in;
                    *(int*)e = strFlags | 0x100;
                    return (sbyte*)((byte*)@in + nChar);
                }

                @in = (sbyte*)((byte*)@in + 1);
                c2 = *@in;
            }
            while (c2 != 0);
        }

        return null;
    }

    /// <summary>
    /// Reads an XML name: the first byte must pass IsNameStartChar and later bytes IsNameChar. Null
    /// or empty input, or a first byte that fails, returns null and leaves the span unchanged.
    /// Example: "item attr" sets the span to "item" and returns a pointer to " attr".
    /// </summary>
    internal static sbyte* ParseName(StrPair* e, sbyte* @in)
    {
        sbyte* ptr = @in;
        if (@in != null)
        {
            sbyte c = *@in;
            if (c != 0)
            {
                do
                {
                    bool flag = ((@in == ptr) ? IsNameStartChar((byte)c) : IsNameChar((byte)c));
                    if (!flag)
                    {
                        break;
                    }

                    @in = (sbyte*)((byte*)@in + 1);
                    c = *@in;
                }
                while (c != 0);
                // At least one byte was accepted. The span gets flag 0x100 alone, with no caller
                // flags.
                if (@in > ptr)
                {
                    if ((*(int*)e & 0x200) != 0)
                    {
                        DeleteArray((void*)(*(int*)((byte*)e + 4)));
                    }

                    *(int*)((byte*)e + 4) = (int)ptr;
                    *(int*)((byte*)e + 8) = (int)@in;
                    *(int*)e = 256;
                    return @in;
                }

                return null;
            }
        }

        return null;
    }

    /// <summary>
    /// Edits the span's text in place. It skips leading whitespace by moving the start, then copies
    /// forward, turning each inner run of whitespace into one space and dropping a trailing run.
    /// Example: "  a \n b  " becomes "a b".
    /// </summary>
    internal static void CollapseWhitespace(StrPair* e)
    {
        sbyte* ptr = (sbyte*)(*(int*)((byte*)e + 4));
        sbyte c = *ptr;
        if ((byte)(c & 0x80) == 0)
        {
            while (isspace(c) != 0)
            {
                ptr = (sbyte*)((byte*)ptr + 1);
                c = *ptr;
                if ((byte)(c & 0x80) != 0)
                {
                    break;
                }
            }
        }

        *(int*)((byte*)e + 4) = (int)ptr;
        if (*ptr != 0)
        {
            sbyte* ptr2 = ptr;
            sbyte* ptr3 = ptr;
            do
            {
                sbyte c2 = *ptr2;
                int num = (((byte)c2 & 0x80u) == 0 && isspace((byte)c2) != 0) ? 1 : 0;
                if (num != 0)
                {
                    sbyte* ptr4 = ptr2;
                    if ((byte)(*ptr2 & 0x80) == 0)
                    {
                        while (isspace(*(byte*)ptr4) != 0)
                        {
                            ptr4 = (sbyte*)((byte*)ptr4 + 1);
                            if ((byte)(*ptr4 & 0x80) != 0)
                            {
                                break;
                            }
                        }
                    }

                    ptr2 = ptr4;
                    // A run that reaches the terminator ends the copy without writing a space, so
                    // trailing whitespace disappears.
                    if (*ptr4 == 0)
                    {
                        break;
                    }

                    *ptr3 = 32;
                    ptr3 = (sbyte*)((byte*)ptr3 + 1);
                }

                *ptr3 = *ptr2;
                ptr3 = (sbyte*)((byte*)ptr3 + 1);
                ptr2 = (sbyte*)((byte*)ptr2 + 1);
            }
            while (*ptr2 != 0);

            *ptr3 = 0;
        }
    }

    /// <summary>
    /// If the UTF-8 byte order mark EF BB BF is present, skips it and sets *hasBOM. Otherwise
    /// returns p unchanged with *hasBOM false.
    /// </summary>
    internal static sbyte* ReadBom(sbyte* p, bool* hasBOM)
    {
        *(sbyte*)hasBOM = 0;
        if (*(byte*)p == 239 && *((byte*)p + 1) == 187 && *((byte*)p + 2) == 191)
        {
            *(sbyte*)hasBOM = 1;
            p = (sbyte*)((byte*)p + 3);
        }

        return p;
    }

    /// <summary>
    /// p points at '&amp;'. If the next byte is not '#', the result is p + 1 with *length 0.
    /// Otherwise the reference must end in ';'; its value goes through ConvertUtf32ToUtf8 into
    /// value and *length, and the result is the address after ';'.
    /// </summary>
    internal static sbyte* GetCharacterRef(sbyte* p, sbyte* value, int* length)
    {
        *length = 0;
        if (*((sbyte*)((byte*)p + 1)) == 35)
        {
            sbyte first = *((sbyte*)((byte*)p + 2));
            if (first != 0)
            {
                uint num = 0u;
                uint num2 = 1u;
                // Only a lowercase 'x' marks hex. "&#X41;" goes to the decimal path and fails on
                // the 'X'.
                if (first == 120)
                {
                    sbyte* ptr2 = (sbyte*)((byte*)p + 3);
                    if (*ptr2 == 0)
                    {
                        return null;
                    }

                    // If no ';' follows in the string, the reference is rejected with null.
                    sbyte* ptr3 = strchr(ptr2, 59);
                    if (ptr3 == null || *ptr3 == 0)
                    {
                        return null;
                    }

                    // Offset of ';' from p, kept so the return can step past it.
                    int num3 = (int)((byte*)ptr3 - (byte*)p);
                    ptr3 = (sbyte*)((byte*)ptr3 - 1);
                    sbyte c3 = *ptr3;
                    // Digits are read from the ';' backwards, and the place value grows each step.
                    // Example: "&#x41;" gives 1*1 + 4*16 = 65.
                    while (c3 != 120)
                    {
                        if (c3 >= 48 && c3 <= 57)
                        {
                            num = (uint)(c3 - 48) * num2 + num;
                        }
                        else if (c3 >= 97 && c3 <= 102)
                        {
                            num = (uint)(c3 - 87) * num2 + num;
                        }
                        else
                        {
                            // Uppercase A-F are also accepted as digits; any other character
                            // rejects the reference.
                            if (c3 < 65 || c3 > 70)
                            {
                                return null;
                            }

                            num = (uint)(c3 - 55) * num2 + num;
                        }

                        num2 *= 16;
                        ptr3 = (sbyte*)((byte*)ptr3 - 1);
                        c3 = *ptr3;
                    }

                    ConvertUtf32ToUtf8(num, value, length);
                    return (sbyte*)((byte*)p + num3 + 1);
                }

                sbyte* ptr = strchr((sbyte*)((byte*)p + 2), 59);
                if (ptr == null || *ptr == 0)
                {
                    return null;
                }

                int num4 = (int)((byte*)ptr - (byte*)p);
                ptr = (sbyte*)((byte*)ptr - 1);
                sbyte c2 = *ptr;
                // Decimal form, read backwards to '#'. Example: "&#65;" gives 5*1 + 6*10 = 65.
                while (c2 != 35)
                {
                    if (c2 < 48 || c2 > 57)
                    {
                        return null;
                    }

                    num = (uint)(c2 - 48) * num2 + num;
                    num2 *= 10;
                    ptr = (sbyte*)((byte*)ptr - 1);
                    c2 = *ptr;
                }

                ConvertUtf32ToUtf8(num, value, length);
                return (sbyte*)((byte*)p + num4 + 1);
            }
        }

        return (sbyte*)((byte*)p + 1);
    }

    internal static sbyte* Value(XMLNode* e)
    {
        return GetStr((StrPair*)((byte*)e + 12));
    }

    /// <summary>
    /// Without staticMem, the text is copied via SetStr. With staticMem, the node keeps the pointer
    /// itself, after freeing any owned buffer, with flags 0 and end 0.
    /// </summary>
    internal static void SetValue(XMLNode* e, sbyte* val, [MarshalAs(UnmanagedType.U1)] bool staticMem)
    {
        if (!staticMem)
        {
            SetStr((StrPair*)((byte*)e + 12), val, 0);
            return;
        }

        if ((*(int*)((byte*)e + 12) & 0x200) != 0)
        {
            DeleteArray((void*)(*(int*)((byte*)e + 12 + 4)));
        }

        *(int*)((byte*)e + 12) = 0;
        *(int*)((byte*)e + 12 + 8) = 0;
        *(int*)((byte*)e + 12 + 4) = (int)val;
    }

    /// <summary>
    /// A null document means the node's own document at offset 4. Text clones also copy the CData
    /// byte, while the comment, declaration and unknown clones below copy only the value.
    /// </summary>
    internal static XMLNode* ShallowCloneText(XMLText* e, XMLDocument* document)
    {
        if (document == null)
        {
            document = (XMLDocument*)(*(int*)((byte*)e + 4));
        }

        sbyte* value = GetStr((StrPair*)((byte*)e + 12));
        XMLText* xMLText = NewText(document, value);
        *((byte*)xMLText + 44) = *((byte*)e + 44);
        return (XMLNode*)xMLText;
    }

    internal static XMLNode* ShallowCloneComment(XMLComment* e, XMLDocument* document)
    {
        if (document == null)
        {
            document = (XMLDocument*)(*(int*)((byte*)e + 4));
        }

        sbyte* value = GetStr((StrPair*)((byte*)e + 12));
        return (XMLNode*)NewComment(document, value);
    }

    internal static XMLNode* ShallowCloneDeclaration(XMLDeclaration* e, XMLDocument* document)
    {
        if (document == null)
        {
            document = (XMLDocument*)(*(int*)((byte*)e + 4));
        }

        sbyte* value = GetStr((StrPair*)((byte*)e + 12));
        return (XMLNode*)NewDeclaration(document, value);
    }

    internal static XMLNode* ShallowCloneUnknown(XMLUnknown* e, XMLDocument* document)
    {
        if (document == null)
        {
            document = (XMLDocument*)(*(int*)((byte*)e + 4));
        }

        sbyte* value = GetStr((StrPair*)((byte*)e + 12));
        return (XMLNode*)NewUnknown(document, value);
    }

    /// <summary>
    /// Attribute spans: the name is at offset 4 and the value at 16. The next-attribute pointer is
    /// at 28.
    /// </summary>
    internal static sbyte* AttributeName(XMLAttribute* e)
    {
        return GetStr((StrPair*)((byte*)e + 4));
    }

    internal static sbyte* AttributeValue(XMLAttribute* e)
    {
        return GetStr((StrPair*)((byte*)e + 16));
    }

    internal static void SetAttributeName(XMLAttribute* e, sbyte* name)
    {
        SetStr((StrPair*)((byte*)e + 4), name, 0);
    }

    internal static XMLError QueryBoolValue(XMLAttribute* e, bool* value)
    {
        XMLError result = (!ToBool(GetStr((StrPair*)((byte*)e + 16)), value)) ? XMLError.XML_WRONG_ATTRIBUTE_TYPE : XMLError.XML_SUCCESS;
        return result;
    }

    internal static void SetAttributeValue(XMLAttribute* e, sbyte* value)
    {
        SetStr((StrPair*)((byte*)e + 16), value, 0);
    }

    /// <summary>
    /// Walks the attribute list from offset 48 and returns the first attribute whose name matches
    /// in full (nChar int.MaxValue), or null. FindAttribute below is the same walk.
    /// </summary>
    internal static XMLAttribute* FindAttributeConst(XMLElement* e, sbyte* name)
    {
        XMLAttribute* ptr = (XMLAttribute*)(*(int*)((byte*)e + 48));
        if (ptr != null)
        {
            while (!StringEqual(GetStr((StrPair*)((byte*)ptr + 4)), name, int.MaxValue))
            {
                ptr = (XMLAttribute*)(*(int*)((byte*)ptr + 28));
                if (ptr != null)
                {
                    continue;
                }

                return null;
            }

            return ptr;
        }

        return null;
    }

    internal static XMLAttribute* FindAttribute(XMLElement* e, sbyte* name)
    {
        XMLAttribute* ptr = (XMLAttribute*)(*(int*)((byte*)e + 48));
        if (ptr != null)
        {
            while (!StringEqual(GetStr((StrPair*)((byte*)ptr + 4)), name, int.MaxValue))
            {
                ptr = (XMLAttribute*)(*(int*)((byte*)ptr + 28));
                if (ptr != null)
                {
                    continue;
                }

                return null;
            }

            return ptr;
        }

        return null;
    }

    /// <summary>
    /// With a null value, returns the attribute's value. With a non-null value, returns the
    /// attribute's value only when it equals value, and null otherwise.
    /// </summary>
    internal static sbyte* GetAttribute(XMLElement* e, sbyte* name, sbyte* value)
    {
        XMLAttribute* xMLAttribute = FindAttribute(e, name);
        if (xMLAttribute == null)
        {
            return null;
        }

        if (value != null && !StringEqual(GetStr((StrPair*)((byte*)xMLAttribute + 16)), value, int.MaxValue))
        {
            return null;
        }

        return GetStr((StrPair*)((byte*)xMLAttribute + 16));
    }

    /// <summary>
    /// Skips whitespace, marks a tag that begins with '/' as closing type 2, reads the name into
    /// the span at offset 12, and returns null if that span is empty. After the attributes,
    /// children are parsed only for closing type 0 with text remaining; otherwise the position
    /// after the attributes is returned.
    /// </summary>
    internal static sbyte* ParseDeep(XMLElement* e, sbyte* p, StrPair* endTag)
    {
        sbyte* ptr = p;
        if ((byte)(*p & 0x80) == 0)
        {
            while (isspace(*(byte*)ptr) != 0)
            {
                ptr = (sbyte*)((byte*)ptr + 1);
                if ((byte)(*ptr & 0x80) != 0)
                {
                    break;
                }
            }
        }

        sbyte* start = ptr;
        if (*ptr == '/')
        {
            *(int*)((byte*)e + 44) = 2;
            start = (sbyte*)((byte*)ptr + 1);
        }

        StrPair* ptr2 = (StrPair*)((byte*)e + 12);
        sbyte* result = ParseName(ptr2, start);
        if (*(int*)((byte*)ptr2 + 4) == *(int*)((byte*)ptr2 + 8))
        {
            return null;
        }

        result = ParseAttributes(e, result);
        if (result != null && *result != 0 && *(int*)((byte*)e + 44) == 0)
        {
            return ParseNodeDeep((XMLNode*)e, result, endTag);
        }

        return result;
    }

    /// <summary>
    /// Copies the name, then each attribute in list order, onto a new element in the target
    /// document; children are not copied.
    /// </summary>
    internal static XMLNode* ShallowCloneElement(XMLElement* e, XMLDocument* document)
    {
        if (document == null)
        {
            document = (XMLDocument*)(*(int*)((byte*)e + 4));
        }

        sbyte* value = GetStr((StrPair*)((byte*)e + 12));
        XMLElement* xMLElement = NewElement(document, value);
        XMLAttribute* ptr = (XMLAttribute*)(*(int*)((byte*)e + 48));
        if (ptr != null)
        {
            do
            {
                sbyte* value2 = GetStr((StrPair*)((byte*)ptr + 16));
                sbyte* value3 = GetStr((StrPair*)((byte*)ptr + 4));
                SetStr((StrPair*)((byte*)FindOrCreateAttribute(xMLElement, value3) + 16), value2, 0);
                ptr = (XMLAttribute*)(*(int*)((byte*)ptr + 28));
            }
            while (ptr != null);
        }

        return (XMLNode*)xMLElement;
    }

    /// <summary>
    /// Deletes all children, clears the error code and both error strings, then deletes the buffer
    /// at offset 64 and zeroes that pointer.
    /// </summary>
    internal static void ClearDocument(XMLDocument* e)
    {
        DeleteChildren((XMLNode*)e);
        *(int*)((byte*)e + 48) = 0;
        *(int*)((byte*)e + 56) = 0;
        *(int*)((byte*)e + 60) = 0;
        DeleteArray((void*)(*(int*)((byte*)e + 64)));
        *(int*)((byte*)e + 64) = 0;
    }

    /// <summary>
    /// Stores the two string pointers as given, without copying the strings.
    /// </summary>
    internal static void SetError(XMLDocument* e, XMLError error, sbyte* str1, sbyte* str2)
    {
        *(int*)((byte*)e + 48) = (int)error;
        *(int*)((byte*)e + 56) = (int)str1;
        *(int*)((byte*)e + 60) = (int)str2;
    }

    /// <summary>
    /// Passes the text and its CData byte to PushText. The other printer visits pass the stored
    /// value to their own push method, and all of them return true.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool Visit(XMLPrinter* e, XMLText* text)
    {
        byte b = *((byte*)text + 44);
        PushText(e, GetStr((StrPair*)((byte*)text + 12)), b != 0);
        return true;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool Visit(XMLPrinter* e, XMLComment* comment)
    {
        PushComment(e, GetStr((StrPair*)((byte*)comment + 12)));
        return true;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool Visit(XMLPrinter* e, XMLDeclaration* declaration)
    {
        PushDeclaration(e, GetStr((StrPair*)((byte*)declaration + 12)));
        return true;
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool Visit(XMLPrinter* e, XMLUnknown* unknown)
    {
        PushUnknown(e, GetStr((StrPair*)((byte*)unknown + 12)));
        return true;
    }

    /// <summary>
    /// Reserves count slots: it ensures capacity, advances the size at offset 28 and returns the
    /// address of the first new slot. Example: size 5 and count 3 return data + 5 and leave the
    /// size at 8.
    /// </summary>
    internal static sbyte* PushArr(DynArrayChar20* e, int count)
    {
        EnsureCapacity(e, count + *(int*)((byte*)e + 28));
        int num = *(int*)((byte*)e + 28);
        int num2 = num + *(int*)e;
        *(int*)((byte*)e + 28) = num + count;
        return (sbyte*)num2;
    }

    /// <summary>
    /// The first word points either at the inline storage at offset 4 or at a heap array, and only
    /// the heap array is deleted.
    /// </summary>
    internal static void DestroyCharArray(DynArrayChar20* e)
    {
        uint num = (uint)(*(int*)e);
        if ((int)num != (int)((byte*)e + 4))
        {
            DeleteArray((void*)num);
        }
    }

    /// <summary>
    /// Starts on the inline storage with capacity 20 (offset 24) and size 0 (offset 28).
    /// ConstructPointerArray below does the same with capacity 10 at offset 44 and the size at 48.
    /// </summary>
    internal static DynArrayChar20* ConstructCharArray(DynArrayChar20* e)
    {
        *(int*)e = (int)((byte*)e + 4);
        *(int*)((byte*)e + 24) = 20;
        *(int*)((byte*)e + 28) = 0;
        return e;
    }

    internal static void DestroyPointerArray(DynArrayPointer10* e)
    {
        uint num = (uint)(*(int*)e);
        if ((int)num != (int)((byte*)e + 4))
        {
            DeleteArray((void*)num);
        }
    }

    internal static DynArrayPointer10* ConstructPointerArray(DynArrayPointer10* e)
    {
        *(int*)e = (int)((byte*)e + 4);
        *(int*)((byte*)e + 44) = 10;
        *(int*)((byte*)e + 48) = 0;
        return e;
    }

    /// <summary>
    /// Decrements the counter at offset 72.
    /// </summary>
    internal static void SetTracked(MemPoolT44* e)
    {
        *(int*)((byte*)e + 72) = *(int*)((byte*)e + 72) + -1;
    }

    /// <summary>
    /// Pushes the item onto the free list: the item's first word takes the old head from offset 56,
    /// and the item becomes the new head. The in-use count at offset 60 drops by one, and a null
    /// item is ignored.
    /// </summary>
    internal static void FreeItem(MemPoolT44* e, void* mem)
    {
        if (mem != null)
        {
            *(int*)((byte*)e + 60) = *(int*)((byte*)e + 60) + -1;
            *(int*)mem = *(int*)((byte*)e + 56);
            *(int*)((byte*)e + 56) = (int)mem;
        }
    }

    /// <summary>
    /// Item size for this pool; the other pools return 48, 36 and 52.
    /// </summary>
    internal static int ItemSize(MemPoolT44* e)
    {
        return 44;
    }

    internal static void SetTracked(MemPoolT48* e)
    {
        *(int*)((byte*)e + 72) = *(int*)((byte*)e + 72) + -1;
    }

    internal static void FreeItem(MemPoolT48* e, void* mem)
    {
        if (mem != null)
        {
            *(int*)((byte*)e + 60) = *(int*)((byte*)e + 60) + -1;
            *(int*)mem = *(int*)((byte*)e + 56);
            *(int*)((byte*)e + 56) = (int)mem;
        }
    }

    internal static int ItemSize(MemPoolT48* e)
    {
        return 48;
    }

    internal static void SetTracked(MemPoolT36* e)
    {
        *(int*)((byte*)e + 72) = *(int*)((byte*)e + 72) + -1;
    }

    internal static void FreeItem(MemPoolT36* e, void* mem)
    {
        if (mem != null)
        {
            *(int*)((byte*)e + 60) = *(int*)((byte*)e + 60) + -1;
            *(int*)mem = *(int*)((byte*)e + 56);
            *(int*)((byte*)e + 56) = (int)mem;
        }
    }

    internal static int ItemSize(MemPoolT36* e)
    {
        return 36;
    }

    internal static void SetTracked(MemPoolT52* e)
    {
        *(int*)((byte*)e + 72) = *(int*)((byte*)e + 72) + -1;
    }

    internal static void FreeItem(MemPoolT52* e, void* mem)
    {
        if (mem != null)
        {
            *(int*)((byte*)e + 60) = *(int*)((byte*)e + 60) + -1;
            *(int*)mem = *(int*)((byte*)e + 56);
            *(int*)((byte*)e + 56) = (int)mem;
        }
    }

    internal static int ItemSize(MemPoolT52* e)
    {
        return 52;
    }

    /// <summary>
    /// The block count is at offset 48. GetBlock returns the address of slot i as data + 4 * i,
    /// without a range check.
    /// </summary>
    internal static int Size(BlockArray44* e)
    {
        return *(int*)((byte*)e + 48);
    }

    internal static MemPoolT44.Block** GetBlock(BlockArray44* e, int i)
    {
        return (MemPoolT44.Block**)(i * 4 + *(int*)e);
    }

    /// <summary>
    /// Deletes only a heap array, never the inline storage at offset 4.
    /// </summary>
    internal static void DestroyBlockArray(BlockArray44* e)
    {
        uint num = (uint)(*(int*)e);
        if ((int)num != (int)((byte*)e + 4))
        {
            DeleteArray((void*)num);
        }
    }

    /// <summary>
    /// Starts on inline storage with capacity 10 (offset 44) and count 0 (offset 48).
    /// </summary>
    internal static BlockArray44* ConstructBlockArray(BlockArray44* e)
    {
        *(int*)e = (int)((byte*)e + 4);
        *(int*)((byte*)e + 44) = 10;
        *(int*)((byte*)e + 48) = 0;
        return e;
    }

    internal static int Size(BlockArray48* e)
    {
        return *(int*)((byte*)e + 48);
    }

    internal static MemPoolT48.Block** GetBlock(BlockArray48* e, int i)
    {
        return (MemPoolT48.Block**)(i * 4 + *(int*)e);
    }

    internal static void DestroyBlockArray(BlockArray48* e)
    {
        uint num = (uint)(*(int*)e);
        if ((int)num != (int)((byte*)e + 4))
        {
            DeleteArray((void*)num);
        }
    }

    internal static BlockArray48* ConstructBlockArray(BlockArray48* e)
    {
        *(int*)e = (int)((byte*)e + 4);
        *(int*)((byte*)e + 44) = 10;
        *(int*)((byte*)e + 48) = 0;
        return e;
    }

    internal static int Size(BlockArray36* e)
    {
        return *(int*)((byte*)e + 48);
    }

    internal static MemPoolT36.Block** GetBlock(BlockArray36* e, int i)
    {
        return (MemPoolT36.Block**)(i * 4 + *(int*)e);
    }

    internal static void DestroyBlockArray(BlockArray36* e)
    {
        uint num = (uint)(*(int*)e);
        if ((int)num != (int)((byte*)e + 4))
        {
            DeleteArray((void*)num);
        }
    }

    internal static BlockArray36* ConstructBlockArray(BlockArray36* e)
    {
        *(int*)e = (int)((byte*)e + 4);
        *(int*)((byte*)e + 44) = 10;
        *(int*)((byte*)e + 48) = 0;
        return e;
    }

    internal static int Size(BlockArray52* e)
    {
        return *(int*)((byte*)e + 48);
    }

    internal static MemPoolT52.Block** GetBlock(BlockArray52* e, int i)
    {
        return (MemPoolT52.Block**)(i * 4 + *(int*)e);
    }

    internal static void DestroyBlockArray(BlockArray52* e)
    {
        uint num = (uint)(*(int*)e);
        if ((int)num != (int)((byte*)e + 4))
        {
            DeleteArray((void*)num);
        }
    }

    internal static BlockArray52* ConstructBlockArray(BlockArray52* e)
    {
        *(int*)e = (int)((byte*)e + 4);
        *(int*)((byte*)e + 44) = 10;
        *(int*)((byte*)e + 48) = 0;
        return e;
    }

    /// <summary>
    /// Empty startup and shutdown hooks.
    /// </summary>
    internal static void ModuleStartupStub()
    {
    }

    internal static void ModuleShutdownStub()
    {
    }

    /// <summary>
    /// Wraps the original exception and the later one in a single exception.
    /// </summary>
    internal static void ThrowNestedModuleLoadException(Exception innerException, Exception nestedException)
    {
        throw new ModuleLoadExceptionHandlerException("A nested exception occurred after the primary exception that caused the C++ module to fail to load.\n", innerException, nestedException);
    }

    internal static void ThrowModuleLoadException(string errorMessage)
    {
        throw new ModuleLoadException(errorMessage);
    }

    internal static void ThrowModuleLoadException(string errorMessage, Exception innerException)
    {
        throw new ModuleLoadException(errorMessage, innerException);
    }

    internal static void RegisterModuleUninitializer(EventHandler handler)
    {
        ModuleUninitializer._ModuleUninitializer.AddHandler(handler);
    }

    /// <summary>
    /// Builds a Guid from the standard 16-byte layout: a 32-bit value, two 16-bit values, then
    /// eight single bytes.
    /// </summary>
    [SecuritySafeCritical]
    internal static Guid FromGuid(_GUID* guid)
    {
        Guid result = new Guid((uint)(*(int*)guid), *(ushort*)((byte*)guid + 4), *(ushort*)((byte*)guid + 6), *((byte*)guid + 8), *((byte*)guid + 9), *((byte*)guid + 10), *((byte*)guid + 11), *((byte*)guid + 12), *((byte*)guid + 13), *((byte*)guid + 14), *((byte*)guid + 15));
        return result;
    }

    /// <summary>
    /// True when the native DLL-entry reason is above 1.
    /// </summary>
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool __scrt_is_safe_for_managed_code()
    {
        return __scrt_native_dllmain_reason > 1u;
    }

    /// <summary>
    /// Keeps a boxed int alive and returns 0; the cookie is ignored.
    /// </summary>
    [SecuritySafeCritical]
    internal static int DoNothing(void* cookie)
    {
        GC.KeepAlive((object)int.MaxValue);
        return 0;
    }

    /// <summary>
    /// True when per-process setup exists but has not run in the default domain, or when native
    /// setup exists, has not run there, and native startup is still uninitialized.
    /// </summary>
    [SecuritySafeCritical]
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool NeedsInitialization()
    {
        return (HasPerProcess() && !perProcessInitializedInDefaultDomain) || (HasNative() && !nativeInitializedInDefaultDomain && __scrt_current_native_startup_state == __scrt_native_startup_state.__scrt_native_startup_uninitialized);
    }

    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool IsDefaultDomainInitialized()
    {
        return defaultDomainInitialized;
    }

    /// <summary>
    /// Each reset helper returns one flag to its start value.
    /// </summary>
    internal static void ResetInitialized()
    {
        initialized = 0;
    }

    internal static void ResetUninitialized()
    {
        uninitialized = 0;
    }

    internal static void ResetIsDefaultDomain()
    {
        isDefaultDomain = false;
    }

    internal static void ResetInitializedPerAppDomain()
    {
        initializedPerAppDomain = Progress.None;
    }

    internal static void ResetInitializedPerProcess()
    {
        initializedPerProcess = Progress.None;
    }

    internal static void ResetInitializedVtables()
    {
        initializedVtables = Progress.None;
    }

    internal static void ResetInitializedNative()
    {
        initializedNative = Progress.None;
    }

    /// <summary>
    /// Records the failure message first, so a failure during default-domain initialization reports
    /// this text through Initialize.
    /// </summary>
    [SecuritySafeCritical]
    internal static void InitializeDefaultAppDomain(LanguageSupport* e)
    {
        SetRootString((GcRootString*)e, "The C++ module failed to load while attempting to initialize the default appdomain.\n");
        RunDefaultAppDomainInitialization();
    }

    /// <summary>
    /// Records its failure message, then subscribes DomainUnload to the unload events.
    /// </summary>
    [SecurityCritical, DebuggerStepThrough]
    internal static void InitializeUninitializer(LanguageSupport* e)
    {
        SetRootString((GcRootString*)e, "The C++ module failed to load during registration for the unload events.\n");
        RegisterModuleUninitializer(new EventHandler(DomainUnload));
    }

    [SecurityCritical]
    internal static void UninitializeAppDomain()
    {
        _app_exit_callback();
    }

    /// <summary>
    /// Runs the process-level exit callbacks. Native teardown with _cexit runs only if native
    /// startup was done from the static constructor, and it marks native startup as uninitialized
    /// again.
    /// </summary>
    [SecurityCritical]
    internal static int UninitializeDefaultDomainCore(void* cookie)
    {
        _exit_callback();
        perProcessInitializedInDefaultDomain = false;
        if (nativeInitializedFromCctor)
        {
            _cexit();
            __scrt_current_native_startup_state = __scrt_native_startup_state.__scrt_native_startup_uninitialized;
            nativeInitializedFromCctor = false;
        }

        nativeInitializedInDefaultDomain = false;
        return 0;
    }

    /// <summary>
    /// Runs only when initialized is nonzero, and only for the first caller, because
    /// Interlocked.Exchange returns the old 0 just once. The domain count is decremented before
    /// domain teardown; if it reached zero, the default-domain teardown follows.
    /// </summary>
    [ReliabilityContract(Consistency.WillNotCorruptState, Cer.Success)]
    [PrePrepareMethod]
    [SecurityCritical]
    internal static void DomainUnload(object A_0, EventArgs A_1)
    {
        if (initialized != 0 && Interlocked.Exchange(ref uninitialized, 1) == 0)
        {
            bool flag = Interlocked.Decrement(ref domainCount) == 0;
            UninitializeAppDomain();
            if (flag)
            {
                UninitializeDefaultDomain();
            }
        }
    }

    /// <summary>
    /// Undoes the count taken by Initialize after a failure. An exception during this cleanup is
    /// rethrown wrapped together with the original one.
    /// </summary>
    [DebuggerStepThrough, ReliabilityContract(Consistency.WillNotCorruptState, Cer.Success), SecurityCritical]
    internal static void Cleanup(LanguageSupport* e, Exception innerException)
    {
        try
        {
            bool num = Interlocked.Decrement(ref domainCount) == 0;
            UninitializeAppDomain();
            if (num)
            {
                UninitializeDefaultDomain();
            }
        }
        catch (Exception ex)
        {
            ThrowNestedModuleLoadException(innerException, ex);
        }
        catch
        {
            ThrowNestedModuleLoadException(innerException, null);
        }
    }

    /// <summary>
    /// The object's root string lives at its start, so construction and destruction go through
    /// ConstructRoot and FreeRoot.
    /// </summary>
    [SecurityCritical]
    internal static LanguageSupport* ConstructLanguageSupport(LanguageSupport* e)
    {
        ConstructRoot((GcRootString*)e);
        return e;
    }

    [SecurityCritical]
    internal static void DestroyLanguageSupport(LanguageSupport* e)
    {
        FreeRoot((GcRootString*)e);
    }

    /// <summary>
    /// Increments domainCount inside a constrained finally block, so a thread abort cannot separate
    /// the increment from setting flag. On any failure, Cleanup runs only if the count was taken,
    /// and a ModuleLoadException then carries the latest message stored in the root string.
    /// </summary>
    [SecurityCritical, DebuggerStepThrough]
    [ReliabilityContract(Consistency.WillNotCorruptState, Cer.Success)]
    internal static void Initialize(LanguageSupport* e)
    {
        bool flag = false;
        RuntimeHelpers.PrepareConstrainedRegions();
        try
        {
            // Default message that the catch blocks report, unless SetRootString replaces it
            // before the failure.
            SetRootString((GcRootString*)e, "The C++ module failed to load.\n");
            RuntimeHelpers.PrepareConstrainedRegions();
            try
            {
            }
            finally
            {
                Interlocked.Increment(ref domainCount);
                flag = true;
            }

            InitializeCore(e);
        }
        catch (Exception innerException)
        {
            if (flag)
            {
                Cleanup(e, innerException);
            }

            ThrowModuleLoadException(GetRootString((GcRootString*)e), innerException);
        }
        catch
        {
            if (flag)
            {
                Cleanup(e, null);
            }

            ThrowModuleLoadException(GetRootString((GcRootString*)e), (Exception)null);
        }
    }

    /// <summary>
    /// The first word holds a GCHandle as an integer, and the handle's target is a string.
    /// </summary>
    [SecuritySafeCritical]
    internal static string GetRootString(GcRootString* e)
    {
        IntPtr intPtr = new IntPtr(*(int*)e);
        GCHandle gCHandle = GCHandle.FromIntPtr(intPtr);
        return (string)gCHandle.Target;
    }

    [DebuggerStepThrough, SecurityCritical]
    internal static GcRootString* SetRootString(GcRootString* e, string t)
    {
        IntPtr intPtr = new IntPtr(*(int*)e);
        GCHandle gCHandle = GCHandle.FromIntPtr(intPtr);
        gCHandle.Target = t;
        return e;
    }

    [DebuggerStepThrough, SecurityCritical]
    internal static void FreeRoot(GcRootString* e)
    {
        IntPtr intPtr = new IntPtr(*(int*)e);
        GCHandle gCHandle = GCHandle.FromIntPtr(intPtr);
        gCHandle.Free();
        *(int*)e = 0;
    }

    /// <summary>
    /// Allocates a handle with a null target. SetRootString fills it, and FreeRoot frees it and
    /// zeroes the word.
    /// </summary>
    [DebuggerStepThrough, SecuritySafeCritical]
    internal static GcRootString* ConstructRoot(GcRootString* e)
    {
        IntPtr intPtr = GCHandle.ToIntPtr(GCHandle.Alloc(null));
        *(int*)e = (int)intPtr.ToPointer();
        return e;
    }

    /// <summary>
    /// Returns the handle boxed, or null when no lock exists.
    /// </summary>
    [SecurityCritical, DebuggerStepThrough]
    internal static ValueType GetLockHandle()
    {
        if (lockHandle != null)
        {
            IntPtr intPtr = new IntPtr(lockHandle);
            return (ValueType)GCHandle.FromIntPtr(intPtr);
        }

        return null;
    }

    /// <summary>
    /// Clears the stored handle, then lets CreateLockHandle make a new one for value.
    /// </summary>
    [SecurityCritical, DebuggerStepThrough]
    internal static void SetLockObject(object value)
    {
        lockHandle = null;
        CreateLockHandle(value);
    }

    [SecurityCritical, DebuggerStepThrough]
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool IsLockValid()
    {
        int num = ((GetLockObject() != null) ? 1 : 0);
        return num != 0;
    }

    /// <summary>
    /// When no valid lock exists, creates a new lock object and restarts the count at 0, so the
    /// first call leaves lockCount at 1.
    /// </summary>
    [SecurityCritical, DebuggerStepThrough]
    internal static void AddRefLock()
    {
        if (!IsLockValid())
        {
            SetLockObject(new object());
            lockCount = 0;
        }

        lockCount++;
    }

    /// <summary>
    /// Destroys the lock when the count returns to zero.
    /// </summary>
    [SecurityCritical, DebuggerStepThrough]
    internal static void RemoveRefLock()
    {
        lockCount--;
        if (lockCount == 0)
        {
            DestroyLock();
        }
    }

    [DebuggerStepThrough, SecurityCritical]
    internal static void EnterLock()
    {
        Monitor.Enter(GetLockObject());
    }

    [DebuggerStepThrough, SecurityCritical]
    internal static void ExitLock()
    {
        Monitor.Exit(GetLockObject());
    }

    /// <summary>
    /// Returns false without waiting when no lock exists. TryExitLock exits only under the same
    /// condition.
    /// </summary>
    [DebuggerStepThrough, SecurityCritical]
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool TryEnterLock()
    {
        bool result = false;
        if (IsLockValid())
        {
            EnterLock();
            result = true;
        }

        return result;
    }

    [SecurityCritical, DebuggerStepThrough]
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool TryExitLock()
    {
        bool result = false;
        if (IsLockValid())
        {
            ExitLock();
            result = true;
        }

        return result;
    }

    /// <summary>
    /// Takes a reference and reports whether a lock now exists.
    /// </summary>
    [SecurityCritical, DebuggerStepThrough]
    [return: MarshalAs(UnmanagedType.U1)]
    internal static bool InitLock()
    {
        AddRefLock();
        return IsLockValid();
    }

    [DebuggerStepThrough, SecurityCritical]
    internal static void TermLock()
    {
        RemoveRefLock();
    }

    /// <summary>
    /// Appends func to an exit-callback list whose begin and end pointers are stored encoded.
    /// Returns 0 when func was added, and -1 for a null func, when no lock exists, or when memory
    /// runs out.
    /// </summary>
    [SecurityCritical]
    internal static int _atexit_helper(delegate*<void> func, uint* __pexit_list_size, delegate*<void>** __ponexitend_e, delegate*<void>** __ponexitbegin_e)
    {
        bool flag = true;
        delegate*<void> registered = null;
        if (func == null)
        {
            return -1;
        }

        if (TryEnterLock() == flag)
        {
            try
            {
                try
                {
                    delegate*<void>* ptr = (delegate*<void>*)DecodePointer(*__ponexitbegin_e);
                    delegate*<void>* ptr2 = (delegate*<void>*)DecodePointer(*__ponexitend_e);
                    // Bytes in use; shifted right by 2, this gives the number of 4-byte entries.
                    int num = (int)((byte*)ptr2 - (byte*)ptr);
                    // The list grows when the entries in use reach the capacity.
                    if (*__pexit_list_size - 1 < (uint)num >> 2)
                    {
                        try
                        {
                            // Tries to grow by min(capacity * 4, 2048) bytes, so the capacity
                            // gains min(capacity, 512) entries. Example: capacity 32 adds 128
                            // bytes, for 256 bytes in all and a capacity of 64.
                            uint num2 = *__pexit_list_size * 4;
                            uint val = ((num2 < 2048) ? num2 : 2048u);
                            IntPtr intPtr = new IntPtr((int)(num2 + val));
                            IntPtr hglobal = new IntPtr((void*)ptr);
                            IntPtr intPtr3 = Marshal.ReAllocHGlobal(hglobal, intPtr);
                            ptr2 = (delegate*<void>*)((byte*)intPtr3.ToPointer() + num);
                            ptr = (delegate*<void>*)intPtr3.ToPointer();
                            uint num3 = *__pexit_list_size;
                            uint val2 = ((512 < num3) ? 512u : num3);
                            *__pexit_list_size = num3 + val2;
                        }
                        catch (OutOfMemoryException)
                        {
                            // Fallback after an out-of-memory failure: grows by only 4 entries (16
                            // bytes). If this also fails, the outer catch leaves registered null
                            // and the call returns -1.
                            IntPtr intPtr4 = new IntPtr((int)(*__pexit_list_size * 4 + 16));
                            IntPtr hglobal2 = new IntPtr((void*)ptr);
                            IntPtr intPtr6 = Marshal.ReAllocHGlobal(hglobal2, intPtr4);
                            // Rebases the end pointer onto the new block by keeping its byte
                            // offset from the old begin.
                            ptr2 = (delegate*<void>*)((byte*)intPtr6.ToPointer() - (byte*)ptr + (byte*)ptr2);
                            ptr = (delegate*<void>*)intPtr6.ToPointer();
                            *__pexit_list_size = *__pexit_list_size + 4;
                        }
                    }

                    *ptr2 = func;
                    // The end pointer moves by 4 bytes, one entry, and both pointers are encoded
                    // again before being stored.
                    ptr2 = (delegate*<void>*)((byte*)ptr2 + 4);
                    registered = func;
                    *__ponexitbegin_e = (delegate*<void>*)EncodePointer(ptr);
                    *__ponexitend_e = (delegate*<void>*)EncodePointer(ptr2);
                }
                catch (OutOfMemoryException)
                {
                }
            }
            finally
            {
                // Released in a finally block, so an exception in the append does not leave the
                // lock held.
                TryExitLock();
            }

            if (registered != null)
            {
                return 0;
            }
        }

        return -1;
    }

    /// <summary>
    /// Sets up the module exit list with 128 bytes, room for 32 entries, with begin equal to end
    /// for an empty list. Returns 1 only when the lock was set up, and 0 otherwise.
    /// </summary>
    [SecurityCritical, DebuggerStepThrough]
    internal static int _initatexit_m()
    {
        bool flag = true;
        int result = 0;
        if (InitLock() == flag)
        {
            IntPtr intPtr = Marshal.AllocHGlobal(128);
            __onexitbegin_m = (delegate*<void>*)EncodePointer(intPtr.ToPointer());
            __onexitend_m = __onexitbegin_m;
            __exit_list_size = 32u;
            result = 1;
        }

        return result;
    }

    /// <summary>
    /// Same setup for the per-domain list, except that it returns 1 even when the lock could not be
    /// set up.
    /// </summary>
    [SecurityCritical, DebuggerStepThrough]
    internal static int _initatexit_app_domain()
    {
        bool flag = true;
        if (InitLock() == flag)
        {
            IntPtr intPtr = Marshal.AllocHGlobal(128);
            __onexitbegin_app_domain = (delegate*<void>*)EncodePointer(intPtr.ToPointer());
            __onexitend_app_domain = __onexitbegin_app_domain;
            __exit_list_size_app_domain = 32u;
        }

        return 1;
    }

    /// <summary>
    /// Forwards to the overload that takes an unsigned count.
    /// </summary>
    [ReliabilityContract(Consistency.WillNotCorruptState, Cer.Success)]
    [SecurityCritical]
    internal static void __ehvec_dtor(void* ptr, uint size, int count, delegate*<void*, void> destructor)
    {
        __ehvec_dtor(ptr, size, (uint)count, destructor);
    }

    [DebuggerStepThrough]
    internal static ModuleHandle GetThisModuleHandle()
    {
        return typeof(ThisModule).Module.ModuleHandle;
    }

    /// <summary>
    /// Treats the value as a metadata token, resolves it against this module and returns the
    /// method's native entry point.
    /// </summary>
    [DebuggerStepThrough, SecurityCritical]
    internal static delegate*<void*> ResolveMethodPointer(delegate*<void*> methodToken)
    {
        ModuleHandle moduleHandle = GetThisModuleHandle();
        RuntimeMethodHandle methodHandle = moduleHandle.ResolveMethodHandle((int)methodToken);
        IntPtr intPtr = methodHandle.GetFunctionPointer();
        return (delegate*<void*>)intPtr.ToPointer();
    }
}
