/*
 * Declares the managed COM interop surface for an OCR component: dispatch interfaces for pages,
 * templates, an engine and several collections, plus creatable coclass wrappers. Every member is a
 * stub that the runtime implements. A call is routed to the COM object through IDispatch by its
 * DispId, so each id must equal the one the server's type library assigns, while the C# name and
 * the member order play no part in routing. Objects that come back as IDispatch arrive as plain
 * object and must be cast to one of these interfaces, or used late-bound, before their members can
 * be called.
 */
namespace OCRINTERFACELib
{
    using System;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with InterfaceIsIDispatch gives a dispinterface view. The Guid is what a cast to
    /// this interface asks the COM object for, and calls go through IDispatch::Invoke by DispId
    /// instead of through vtable slots.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable), Guid("5CD62F82-C35D-4CC2-8EE7-0CD162F31622")]
    public interface ILanguageCollection
    {
        /// <summary>
        /// The element comes back wrapped as a runtime callable wrapper over an IDispatch pointer.
        /// Casting it with "as" to an interface here performs a QueryInterface, and yields null if
        /// the object does not support that interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Item(int index);
    }

    /// <summary>
    /// This has the same shape as the language collection, but Item uses DispId 5 here and 3 there,
    /// so ids cannot be copied between these otherwise identical collection interfaces.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable), Guid("ABB5D022-AFBE-11CF-9C96-444553540000")]
    public interface ILineCollection
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Item(int index);
    }

    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable), Guid("E4764AE9-F960-11D2-A7E1-00104B2BA6DC")]
    public interface IOCREngine
    {
        /// <summary>
        /// The file name is marshalled as a BSTR and the server's answer comes back as a bool; the
        /// test for what counts as recognizable runs entirely inside the COM engine.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        bool IsRecognizableFile([MarshalAs(UnmanagedType.BStr)] string filename);
    }

    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("E4764AE4-F960-11D2-A7E1-00104B2BA6DC"), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IOCREngineCollection
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Item(int index);
    }

    /// <summary>
    /// Page ids mix hex and decimal spellings. For example, AsyncRecognize's 30 is 0x1e, right
    /// after GetLineOfWord's 0x1d, and 40 and 50 are 0x28 and 0x32. Compare numeric values, not
    /// spellings, against the type library. The run skips 0x2f and 0x33.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("85C23CC8-AE36-11CF-9C96-444553540000"), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IPage
    {
        /// <summary>
        /// Recognize and AsyncRecognize take the same two flags in the same order (degraded, then
        /// dotMatrix) but are separate server members, with ids 0x15 and 30.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x15)]
        void Recognize(bool degraded, bool dotMatrix);
        [DispId(0x16), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Locate(bool forceSingle);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x17)]
        void Deskew();
        /// <summary>
        /// The word returns as IDispatch, which is the same form in which GetIndexOfWord,
        /// GetLineNumberOfWord, GetLineOfWord, GetRegionNumberOfWord and GetRegionOfWord take a
        /// word.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [DispId(0x18), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        object GetWordXY(int x, int y);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x19)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object GetWordN(int index);
        [DispId(0x1a), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int GetIndexOfWord([MarshalAs(UnmanagedType.IDispatch)] object word);
        [DispId(0x1b), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SaveText([MarshalAs(UnmanagedType.BStr)] string filename);
        [DispId(0x1c), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int GetLineNumberOfWord([MarshalAs(UnmanagedType.IDispatch)] object word);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x1d)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object GetLineOfWord([MarshalAs(UnmanagedType.IDispatch)] object word);
        [DispId(30), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AsyncRecognize(bool degraded, bool dotMatrix);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x1f)]
        void AsyncLocate(bool forceSingle);
        [DispId(0x20), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        int AutoRotate();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x21)]
        void SaveRTFText([MarshalAs(UnmanagedType.BStr)] string filename);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x22)]
        void AsyncAutoRotate();
        /// <summary>
        /// The stream is marshalled as a raw IUnknown, so it must be a COM object or a managed
        /// object the runtime can expose through a COM callable wrapper.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x23)]
        void SaveToStream([MarshalAs(UnmanagedType.IUnknown)] object stream);
        [DispId(0x24), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AsyncMultipleTasks(enumMultipleTasks tasks, bool forceSingle, bool degraded, bool dotMatrix);
        [DispId(0x25), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object GetLineN(int index);
        [DispId(0x26), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void TrimImage();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x27)]
        void TerminateAsyncTasks();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(40)]
        void SaveMassagedRTF([MarshalAs(UnmanagedType.BStr)] string filename);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x29)]
        int GetRegionNumberOfWord([MarshalAs(UnmanagedType.IDispatch)] object word);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x2a)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object GetRegionOfWord([MarshalAs(UnmanagedType.IDispatch)] object word);
        [DispId(0x2b), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AsyncWhiteOnBlack();
        [DispId(0x2c), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void WhiteOnBlack();
        [DispId(0x2d), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void SetSpeckleSize(short Width, short Height);
        [DispId(0x2e), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Despeckle();
        [DispId(0x30), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void GetStatistics(ref int nChars, ref int nUnrecogs, ref int nSuspects, ref int nBroken, ref int nTouched);
        [DispId(0x31), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void RemovePartialColumns(double columnWidth, double distanceToEdge);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(50)]
        bool RemoveSuspiciousAreas();
        [DispId(0x34), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void AnalyzeForm([MarshalAs(UnmanagedType.BStr)] string filename);
    }

    /// <summary>
    /// A page collection whose Add and AddFromStream take an index and return the new page as
    /// IDispatch. A caller must cast that page to IPage before calling page methods.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("85C23CC0-AE36-11CF-9C96-444553540000"), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IPageCollection
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Add(int index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        void Clear();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        void Remove(int index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(8)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Item(int index);
        [DispId(9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object AddFromStream(int index, [MarshalAs(UnmanagedType.IUnknown)] object stream);
    }

    /// <summary>
    /// DefaultMember("Item") together with DispId 0, the standard DISPID_VALUE, makes Item this
    /// collection's default member. This differs from the other collections, whose Item ids are 3
    /// or 5. Late-bound callers can reach it without naming the member.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("5612B922-3C8C-11D0-9C96-444553540000"), TypeLibType(TypeLibTypeFlags.FDispatchable), DefaultMember("Item")]
    public interface IRectangleCollection
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Item(int index);
    }

    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable), Guid("297730E0-AF2D-11CF-9C96-444553540000")]
    public interface IRegionCollection
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Item(int index);
    }

    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable), Guid("D559ECA2-B2EC-11CF-9C96-444553540000")]
    public interface ITemplate
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Item(int index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
        void Clear();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(7)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Add(int index, int Left, int Top, int Right, int Bottom);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(8)]
        void Remove(int index);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(9)]
        void Load([MarshalAs(UnmanagedType.BStr)] string filename);
        [DispId(10), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        void Save([MarshalAs(UnmanagedType.BStr)] string filename);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(11)]
        void LoadAndAlign([MarshalAs(UnmanagedType.BStr)] string filename, int allowance);
    }

    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), Guid("ABB5D026-AFBE-11CF-9C96-444553540000"), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface IWordCollection
    {
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        object Item(int index);
    }

    /// <summary>
    /// FCanCreate on a ComImport class lets "new ImageClass()" create the COM object from this
    /// Guid, and creation throws a COMException if that class is not registered.
    /// ClassInterfaceType.None generates no class interface, so callers go through the implemented
    /// interfaces. Each virtual extern method forwards to the COM object by its DispId.
    /// </summary>
    [ComImport, Guid("A7A664A1-AF09-11CF-9C96-444553540000"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class ImageClass : IImage, Image
    {
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(9)]
        public virtual extern void LoadImage([MarshalAs(UnmanagedType.BStr)] string filename, short filetype, short PAGE);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(10)]
        public virtual extern void SaveImage([MarshalAs(UnmanagedType.BStr)] string filename);
        [DispId(11), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void LoadImageOrient([MarshalAs(UnmanagedType.BStr)] string filename, short filetype, short PAGE, short orientation);
        [DispId(12), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void CopyImageToBuffer(int ptr);
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(14)]
        public virtual extern void EraseGarbage();
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(15)]
        public virtual extern bool IsColor();
        [DispId(0x10), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SaveBWImage([MarshalAs(UnmanagedType.BStr)] string filename);
    }

    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("9A23B10C-411D-406C-A52C-0A1A02EA8F95"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class LANGUAGECOLLECTIONClass : ILanguageCollection, LANGUAGECOLLECTION
    {
        /// <summary>
        /// This Item keeps DispId 3 from ILanguageCollection.Item, so a call through the class or
        /// through the interface reaches the same server member.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(3)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Item(int index);
    }

    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("ABB5D023-AFBE-11CF-9C96-444553540000"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class LINECOLLECTIONClass : ILineCollection, LINECOLLECTION
    {
        /// <summary>
        /// This Item keeps DispId 5 from ILineCollection.
        /// </summary>
        [DispId(5), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Item(int index);
    }

    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("E4764AE5-F960-11D2-A7E1-00104B2BA6DC"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class OCRENGINECOLLECTIONClass : IOCREngineCollection, OCRENGINECOLLECTION
    {
        /// <summary>
        /// This Item keeps DispId 3 from IOCREngineCollection.
        /// </summary>
        [DispId(3), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object Item(int index);
    }

    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("E4764AEB-F960-11D2-A7E1-00104B2BA6DC"), ClassInterface(ClassInterfaceType.None)]
    public class OCREngineClass : IOCREngine, OCREngine
    {
        /// <summary>
        /// The id 2 matches IOCREngine.IsRecognizableFile, so the class and interface calls are
        /// interchangeable.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(2)]
        public virtual extern bool IsRecognizableFile([MarshalAs(UnmanagedType.BStr)] string filename);
    }

    [ComImport, TypeLibType((TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FLicensed | TypeLibTypeFlags.FControl)), Guid("4080A383-AD8D-11CF-9C96-444553540000"), ComSourceInterfaces("OCRINTERFACELib._DOCRInterfaceEvents\0\0"), ClassInterface(ClassInterfaceType.None)]
    public partial class OCRInterfaceClass : _DOCRInterface, OCRInterface, _DOCRInterfaceEvents_Event
    {
        /// <summary>
        /// The enclosing class is flagged FLicensed and FControl, so creating it may require a
        /// runtime license. ComSourceInterfaces names its event source interface, through which the
        /// runtime hooks event handlers to the control. SaveText passes its file name as a BSTR.
        /// </summary>
        [DispId(9), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void SaveText([MarshalAs(UnmanagedType.BStr)] string filename);

        [DispId(10), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern void AddWord([MarshalAs(UnmanagedType.BStr)] string word);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(11)]
        public virtual extern void SaveRTFText([MarshalAs(UnmanagedType.BStr)] string filename);

        [DispId(14), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        public virtual extern int CountPages([MarshalAs(UnmanagedType.BStr)] string filename);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x12)]
        public virtual extern int PageColorDepth([MarshalAs(UnmanagedType.BStr)] string filename, int pageNum);

        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(0x13)]
        [return: MarshalAs(UnmanagedType.IDispatch)]
        public virtual extern object LoadFormData([MarshalAs(UnmanagedType.BStr)] string filename);

        /// <summary>
        /// DispId -552 is DISPID_ABOUTBOX, the standard OLE control id for showing an about dialog,
        /// which fits the FControl flag on this class.
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-552)]
        public virtual extern void AboutBox();
    }
}
