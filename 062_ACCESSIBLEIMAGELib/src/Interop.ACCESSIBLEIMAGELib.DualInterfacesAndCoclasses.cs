/*
 * Declares the managed bindings through which .NET code drives a COM image control, its annotation
 * objects, a data object and a collection of word entries. Every method is an extern or interface
 * member with no managed body, so the runtime forwards each call to the COM object behind the
 * reference, and any state lives on the COM side. IAccessibleImageCtrl loads pictures, pages and
 * TIFF files, renders into device contexts, exports regions, and creates annotations that are
 * handed back as plain IUnknown objects. IAnnotation then positions, configures and commands a
 * single annotation through name-keyed properties. The three classes bind creatable COM classes to
 * IVBDataObject, IWord and IWordCollection.
 */
namespace ACCESSIBLEIMAGELib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Collections;
    using stdole;

    /// <summary>
    /// The Guid is the interface ID that the runtime passes to QueryInterface when a COM object is
    /// cast to this type. TypeLibType 0x1040 combines FDispatchable (0x1000) and FDual (0x40).
    /// Because no InterfaceType attribute is given, the interface is treated as dual and
    /// early-bound calls go through vtable slots in declaration order. Reordering, inserting or
    /// removing members here shifts those slots and sends calls to the wrong COM methods.
    /// </summary>
    [ComImport, Guid("E8C5F558-C6ED-4F30-BF7D-AA4FBAC51E78"), TypeLibType((short) 0x1040)]
    public interface IAccessibleImageCtrl
    {
        /// <summary>
        /// InternalCall with the Runtime code type means the runtime, not managed code, supplies
        /// the body by marshaling into COM. SpecialName marks let_Picture and let_MouseIcon as
        /// property writers with no matching getter declared, so neither value can be read back
        /// through this interface. Their negative DispIds are reserved OLE stock-property IDs
        /// rather than IDs chosen by the control.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(-523)]
        void let_Picture([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] IPictureDisp ppPicture);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(-522)]
        void let_MouseIcon([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] IPictureDisp ppMouseIcon);
        /// <summary>
        /// The page argument is passed as IDispatch, so the object handed in must expose IDispatch
        /// or marshaling fails before the control is reached.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        void LoadOCRPage([MarshalAs(UnmanagedType.IDispatch)] object page, bool useOCRImage);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        void SetReadingReferee([MarshalAs(UnmanagedType.IDispatch)] object referee);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        void Read();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
        void ReadFromCursor();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)]
        void ShutUp();
        /// <summary>
        /// This and every other Create*Annotation method returns an untyped IUnknown reference.
        /// Casting the result to an interface such as IAnnotation performs a QueryInterface, which
        /// throws InvalidCastException if the object does not support that interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(11)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        object CreateEditAnnotation([In] bool multiline);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(12)]
        void DeleteAnnotations();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(13)]
        void Render(int dc, int left, int top, int right, int bottom);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(14)]
        void SetMaster([MarshalAs(UnmanagedType.IUnknown)] object master);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(15)]
        void DeleteAnnotation([In, Out, MarshalAs(UnmanagedType.IUnknown)] ref object annotation);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(16)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        object CreateRectangleAnnotation();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(18)]
        void Clear();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(20)]
        void SetPictureFromFile([MarshalAs(UnmanagedType.BStr)] string filename);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(21)]
        void SetOCRRTF([MarshalAs(UnmanagedType.BStr)] string rtf);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(22)]
        int HitType([In] int x, [In] int y);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(26)]
        void DragAnnotation([MarshalAs(UnmanagedType.IUnknown)] object ann, int sysCommand);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(29)]
        void WriteToMagniReaderPage(int pagePtr);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(30)]
        void LoadFromMagniReaderPage(int pagePtr);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(32)]
        void SetPictureFromTELSAVIAImage(int imagePtr);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(33)]
        void WriteToMagniReaderPageAsync(int pagePtr);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(35)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        object CreateStampAnnotation([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")] IPictureDisp pPicture);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(37)]
        void Rotate([In] int Angle);
        /// <summary>
        /// OLE_COLOR is a uint in the 0x00BBGGRR layout when its high byte is zero. For example,
        /// pure red is 0x000000FF and pure blue is 0x00FF0000.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(38)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        object CreateHighlightAnnotation([In, ComAliasName("stdole.OLE_COLOR")] uint Color, [In] bool HasBorder);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(44)]
        void SaveToTIFF([MarshalAs(UnmanagedType.BStr)] string sFileName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(45)]
        void RenderAsync(int dc, int left, int top, int right, int bottom);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(48)]
        int CopyRectangleToClipboard([In] int left, [In] int top, [In] int right, [In] int bottom);
        /// <summary>
        /// The requested region comes back as a new IPictureDisp. By contrast,
        /// CopyRectangleToClipboard takes the same four coordinates and returns only an int.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(49)]
        [return: MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")]
        IPictureDisp GetImageRectangle([In] int left, [In] int top, [In] int right, [In] int bottom);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(50)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        object CreateTextAnnotation([In] bool multiline, [In] bool noedit);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(51)]
        int NumPagesInTIFFFile([In, MarshalAs(UnmanagedType.BStr)] string sFileName);
        /// <summary>
        /// Together with NumPagesInTIFFFile, this lets a caller first ask how many pages a file
        /// holds and then load one page of it by number. Both file names are passed as BSTRs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(52)]
        void SetPictureFromFilePage([In, MarshalAs(UnmanagedType.BStr)] string sFileName, [In] int nPage);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(53)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        object CreateLabelAnnotation([In] bool multiline);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(54)]
        void RenderViaMemDC(int idc, int left, int top, int right, int bottom);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(55)]
        void RenderViaMemDCAsync(int dc, int left, int top, int right, int bottom);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(57)]
        int GetImageBitsPerPixel();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(58)]
        void SetBitmapRectangle([In] int left, [In] int top, [In] int right, [In] int bottom, [In] int RGBColor);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(59)]
        int GetPixelColor([In] int x, [In] int y);
        /// <summary>
        /// The Ex variants add a BSTR printerName to the RenderViaMemDC and RenderViaMemDCAsync
        /// parameter lists. That name is the same key that indexes the two printer-scoped
        /// properties declared next.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(60)]
        void RenderViaMemDCEx(int idc, int left, int top, int right, int bottom, [MarshalAs(UnmanagedType.BStr)] string printerName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(61)]
        void RenderViaMemDCAsyncEx(int dc, int left, int top, int right, int bottom, [MarshalAs(UnmanagedType.BStr)] string printerName);
        /// <summary>
        /// The getter and setter share DispId 62 because COM tells property get from property put
        /// by invoke kind, not by ID. printerName acts as the index, and in the setter the new
        /// value pVal comes last, following the COM property-put convention. DispId 63 for
        /// MemDCColorDepth follows the same pattern with a short value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(62)]
        int get_UseMemDCOnlyForAnnotatedImages([MarshalAs(UnmanagedType.BStr)] string printerName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(62)]
        void set_UseMemDCOnlyForAnnotatedImages([MarshalAs(UnmanagedType.BStr)] string printerName, [In] int pVal);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(63)]
        short get_MemDCColorDepth([MarshalAs(UnmanagedType.BStr)] string printerName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(63)]
        void set_MemDCColorDepth([MarshalAs(UnmanagedType.BStr)] string printerName, [In] short pVal);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(64)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        object CreateFillAnnotation();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(65)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        object CreateSquiggleAnnotation();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(66)]
        [return: MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IPictureDisp")]
        IPictureDisp GetViewAsPicture();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(67)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        object CreateCombTextAnnotation();
        /// <summary>
        /// Unlike let_Picture, which requires an IPictureDisp, this setter and let_MouseObjIcon
        /// accept any object that exposes IDispatch.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(68)]
        void let_ComPict([In, MarshalAs(UnmanagedType.IDispatch)] object ppComPict);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(69)]
        void let_MouseObjIcon([In, MarshalAs(UnmanagedType.IDispatch)] object p0);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(70)]
        void SaveRectangleToTIFF([In] int left, [In] int top, [In] int right, [In] int bottom, [In, MarshalAs(UnmanagedType.BStr)] string sFileName);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(72)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        object CreateFillRectAnnotation();
    }

    /// <summary>
    /// IAnnotation has the same dual, dispatchable flags as the control interface, so its member
    /// order is likewise fixed by vtable layout.
    /// </summary>
    [ComImport, Guid("BE92F6FC-0110-48B2-AE2D-C882AB3039D6"), TypeLibType((short) 0x1040)]
    public interface IAnnotation
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(-512)]
        void let_Font([In, MarshalAs(UnmanagedType.Interface), ComAliasName("stdole.IFontDisp")] IFontDisp ppFont);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        void Move(int left, int top, int right, int bottom);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        void Show(int Show);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        void SetFocus();
        /// <summary>
        /// Both results come back through out parameters, so callers must supply variables. Nothing
        /// is returned directly.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        void GetPreferredImageSize(out int width, out int height);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        void GetImagePosition(out int left, out int top, out int right, out int bottom);
        /// <summary>
        /// The value is marshaled as a VARIANT, so a boxed int becomes VT_I4, a string VT_BSTR and
        /// a bool VT_BOOL. The COM object alone decides which property names it accepts.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        void SetProperty([MarshalAs(UnmanagedType.BStr)] string propName, [MarshalAs(UnmanagedType.Struct)] object value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetProperty([MarshalAs(UnmanagedType.BStr)] string propName);
        /// <summary>
        /// Execute names a command and passes it one VARIANT argument, returning a VARIANT result.
        /// A null argument travels as VT_EMPTY.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object Execute([MarshalAs(UnmanagedType.BStr)] string fn, [MarshalAs(UnmanagedType.Struct)] object arg);
    }

    /// <summary>
    /// SetData takes its format as a VARIANT, while GetData and GetFormat take a short. A caller
    /// that stores data in one form must therefore pass the matching short when reading it back.
    /// </summary>
    [ComImport, Guid("41A7D760-6018-11CF-9016-00AA0068841E"), TypeLibType((short) 0x1040)]
    public interface IVBDataObject
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        void Clear();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        void SetData([MarshalAs(UnmanagedType.Struct)] object value, [MarshalAs(UnmanagedType.Struct)] object Format);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetData(short Format);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        bool GetFormat(short Format);
    }

    [ComImport, Guid("5E21D157-FDBD-4C91-9917-BF1D2E4B10CF"), TypeLibType((short) 0x1040)]
    public interface IWord
    {
        /// <summary>
        /// The index selects which rectangle to report. Its four edges are returned through out
        /// parameters in left, top, right, bottom order.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        void GetRect(int index, out int left, out int top, out int right, out int bottom);
    }

    /// <summary>
    /// Deriving from IEnumerable lets instances be used directly in foreach loops.
    /// </summary>
    [ComImport, Guid("8810C609-6A88-4BCB-B016-1216375AE2DD"), TypeLibType((short) 0x1040)]
    public interface IWordCollection : System.Collections.IEnumerable
    {
        /// <summary>
        /// DispId -4 is the standard OLE new-enumerator ID. The custom marshaler wraps the
        /// IEnumVARIANT returned by COM as an IEnumerator, and the new modifier replaces
        /// IEnumerable.GetEnumerator so that foreach reaches this marshaled version.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
    }

    /// <summary>
    /// ClassInterface((short)0) equals ClassInterfaceType.None, and TypeLibType((short)2) equals
    /// FCanCreate, matching the named forms used on WordClass. Calling new on this class creates
    /// the COM object from its class GUID, which throws COMException if that class is not
    /// registered. Each extern method then forwards to IVBDataObject on the created object, so its
    /// DispIds must stay identical to the interface's.
    /// </summary>
    [ComImport, ClassInterface((short) 0), Guid("3EFF44B3-A6C3-4DA1-9E5E-12FE5A3B2462"), TypeLibType((short) 2)]
    public class VBDataObjectClass : IVBDataObject, VBDataObject
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(1)]
        public extern virtual void Clear();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(2)]
        public extern virtual void SetData([MarshalAs(UnmanagedType.Struct)] object value, [MarshalAs(UnmanagedType.Struct)] object Format);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public extern virtual object GetData(short Format);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(4)]
        public extern virtual bool GetFormat(short Format);
    }

    /// <summary>
    /// Constructing WordClass creates the COM object by class GUID, and GetRect forwards to IWord
    /// with the same DispId.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("CC304DA3-6005-4C13-BD57-444B7E3E4931")]
    public class WordClass : IWord, Word
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(3)]
        public extern virtual void GetRect(int index, out int left, out int top, out int right, out int bottom);
    }

    /// <summary>
    /// IEnumerable is listed both through IWordCollection and directly, and the single extern
    /// GetEnumerator satisfies both. foreach over an instance therefore goes through the
    /// custom-marshaled enumerator.
    /// </summary>
    [ComImport, Guid("2439692E-01DE-4412-A636-F1B3C02A3D7A"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class WordCollectionClass : IWordCollection, WordCollection, System.Collections.IEnumerable
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern IEnumerator GetEnumerator();
    }
}
