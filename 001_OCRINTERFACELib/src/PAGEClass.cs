/*
 * Binds a COM page object to managed code. No extern member has a managed body, and the runtime
 * forwards each call to the COM object by its DispId. The members act on one page: image steps
 * such as Deskew, Despeckle, WhiteOnBlack, TrimImage and AutoRotate, then Locate and Recognize,
 * then word, line and region queries or saving as text, RTF or a stream. Several operations come
 * in pairs, one direct and one Async. The Async names match the Done callbacks in
 * _DOCRInterfaceEvents, and TerminateAsyncTasks is the member named for stopping them.
 */
namespace OCRINTERFACELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ClassInterface None means no class interface is generated, and TypeLibType 2 is FCanCreate,
    /// which marks the class as creatable. The GUID is the CLSID that this class shares with the
    /// PAGE interface, whose CoClass attribute sends new PAGE() here.
    /// </summary>
    [Guid("85C23CC9-AE36-11CF-9C96-444553540000"), TypeLibType((short) 2), ClassInterface((short) 0), ComImport]
    public class PAGEClass : IPage, PAGE
    {
        /// <summary>
        /// Recognize returns nothing, so its output is read afterwards through members such as
        /// GetWordN, GetLineN, SaveText or SaveRTFText. AsyncRecognize takes the same two flags.
        /// </summary>
        [DispId(0x15), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Recognize(bool degraded, bool dotMatrix);
        [DispId(0x16), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Locate(bool forceSingle);
        [DispId(0x17), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Deskew();
        /// <summary>
        /// The word and line lookups return IDispatch pointers typed as object, which callers must
        /// cast or invoke late-bound.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)][DispId(0x18), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern object GetWordXY(int x, int y);
        [return: MarshalAs(UnmanagedType.IDispatch)][DispId(0x19), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern object GetWordN(int index);
        /// <summary>
        /// These members take a word as an IDispatch pointer, the same form that GetWordXY and
        /// GetWordN return, and give back its index, line or region.
        /// </summary>
        [DispId(0x1a), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetIndexOfWord([MarshalAs(UnmanagedType.IDispatch)] object word);
        [DispId(0x1b), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SaveText([MarshalAs(UnmanagedType.BStr)] string filename);
        [DispId(0x1c), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetLineNumberOfWord([MarshalAs(UnmanagedType.IDispatch)] object word);
        [return: MarshalAs(UnmanagedType.IDispatch)][DispId(0x1d), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern object GetLineOfWord([MarshalAs(UnmanagedType.IDispatch)] object word);
        /// <summary>
        /// The DispIds mix decimal and hex but stay in sequence: 30 is 0x1e, which comes after
        /// GetLineOfWord's 0x1d and before AsyncLocate's 0x1f.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(30)]
        public virtual extern void AsyncRecognize(bool degraded, bool dotMatrix);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x1f)]
        public virtual extern void AsyncLocate(bool forceSingle);
        /// <summary>
        /// AutoRotate returns an int, while its Async form reports an int bestAngle through
        /// AsyncAutoRotateDone instead.
        /// </summary>
        [DispId(0x20), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int AutoRotate();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x21)]
        public virtual extern void SaveRTFText([MarshalAs(UnmanagedType.BStr)] string filename);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x22)]
        public virtual extern void AsyncAutoRotate();
        /// <summary>
        /// The stream is passed as a raw IUnknown pointer, the same form that
        /// PAGECOLLECTIONClass.AddFromStream accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x23)]
        public virtual extern void SaveToStream([MarshalAs(UnmanagedType.IUnknown)] object stream);
        /// <summary>
        /// tasks is a bit set of enumMultipleTasks values; for example, AMT_DESKEW | AMT_LOCATE |
        /// AMT_RECOGNIZE is 2 + 4 + 8 = 14. forceSingle matches the flag Locate takes, and degraded
        /// and dotMatrix match the flags Recognize takes.
        /// </summary>
        [DispId(0x24), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void AsyncMultipleTasks(enumMultipleTasks tasks, bool forceSingle, bool degraded, bool dotMatrix);
        [DispId(0x25), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object GetLineN(int index);
        [DispId(0x26), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void TrimImage();
        [DispId(0x27), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void TerminateAsyncTasks();
        [DispId(40), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SaveMassagedRTF([MarshalAs(UnmanagedType.BStr)] string filename);
        [DispId(0x29), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int GetRegionNumberOfWord([MarshalAs(UnmanagedType.IDispatch)] object word);
        [return: MarshalAs(UnmanagedType.IDispatch)][DispId(0x2a), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern object GetRegionOfWord([MarshalAs(UnmanagedType.IDispatch)] object word);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x2b)]
        public virtual extern void AsyncWhiteOnBlack();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x2c)]
        public virtual extern void WhiteOnBlack();
        /// <summary>
        /// Width and Height are 16-bit shorts, so each must lie between -32768 and 32767. Despeckle
        /// itself takes no arguments.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x2d)]
        public virtual extern void SetSpeckleSize(short Width, short Height);
        [DispId(0x2e), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void Despeckle();
        /// <summary>
        /// All five counts are ref ints, so C# requires each one to be assigned before the call,
        /// and the component's values come back through them.
        /// </summary>
        [DispId(0x30), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void GetStatistics(ref int nChars, ref int nUnrecogs, ref int nSuspects, ref int nBroken, ref int nTouched);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x31)]
        public virtual extern void RemovePartialColumns(double columnWidth, double distanceToEdge);
        /// <summary>
        /// RemoveSuspiciousAreas returns a bool, unlike the void image calls around it.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(50)]
        public virtual extern bool RemoveSuspiciousAreas();
        /// <summary>
        /// AnalyzeForm passes its file name as a BSTR, like the Save methods above it.
        /// </summary>
        [DispId(0x34), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void AnalyzeForm([MarshalAs(UnmanagedType.BStr)] string filename);
    }
}
