/*
 * Declares the COM interop types used to drive a multimedia control from .NET: a collection of
 * file names, the control's dispatch interface and class, and the enumerations its properties and
 * events use. The class methods are extern InternalCall members, so each call reaches the COM
 * object through the runtime by its DispId rather than through a managed body. Each enum value is
 * passed across COM as a plain number, so it must match the type library's value exactly.
 */
namespace MCI
{
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("2334D2B3-713E-11CF-8AE5-00AA00C00905"), TypeLibType((short) 0x10d0)]
    public interface IVBDataObjectFiles : IEnumerable
    {
        /// <summary>
        /// vIndex is optional; when a C# caller leaves it out, the compiler passes Type.Missing, so
        /// the COM side receives no index.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(2)]
        void Add([In, MarshalAs(UnmanagedType.BStr)] string bstrFilename, [Optional, In, MarshalAs(UnmanagedType.Struct)] object vIndex);
        [MethodImpl(MethodImplOptions.InternalCall), DispId(3)]
        void Clear();
        /// <summary>
        /// DispId -4 is the standard COM enumerator id; the custom marshaler wraps the returned COM
        /// enumerator as an IEnumerator, which is what lets foreach walk the collection.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), TypeLibFunc(0x40), DispId(-4)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        IEnumerator GetEnumerator();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(4)]
        void Remove([In, MarshalAs(UnmanagedType.Struct)] object vIndex);
    }

    [ComImport, Guid("B7ABC220-DF71-11CF-8E74-00A0C90F26F8"), DefaultMember("_Command"), TypeLibType((short) 0x10d0)]
    public partial interface Imci
    {
        /// <summary>
        /// -552 and -550 are the standard COM dispatch ids for AboutBox and Refresh.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-552), TypeLibFunc(0x40)]
        void AboutBox();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x610)]
        void OLEDrag();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-550)]
        void Refresh();
    }

    [Guid("C1A8AF39-1257-101B-8FB0-0020AF039CA3")]
    public enum ModeConstants
    {
        /// <summary>
        /// The values run consecutively: NotOpen 524, Stop 525, Play 526, Record 527, Seek 528,
        /// Pause 529, Ready 530.
        /// </summary>
        mciModeNotOpen = 0x20c,
        mciModePause = 0x211,
        mciModePlay = 0x20e,
        mciModeReady = 530,
        mciModeRecord = 0x20f,
        mciModeSeek = 0x210,
        mciModeStop = 0x20d
    }

    [Guid("C1A8AF38-1257-101B-8FB0-0020AF039CA3")]
    public enum MousePointerConstants
    {
        mciArrow = 1,
        mciArrowHourglass = 0xd,
        mciArrowQuestion = 14,
        mciCross = 2,
        mciCustom = 0x63,
        mciDefault = 0,
        mciHourglass = 11,
        mciIBeam = 3,
        mciIcon = 4,
        mciNoDrop = 12,
        mciSize = 5,
        mciSizeAll = 15,
        mciSizeEW = 9,
        mciSizeNESW = 6,
        mciSizeNS = 7,
        mciSizeNWSE = 8,
        mciUpArrow = 10
    }

    [ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("MCI.DmciEvents\x0000\x0000"), Guid("C1A8AF25-1257-101B-8FB0-0020AF039CA3"), DefaultMember("_Command"), ComImport, TypeLibType((short) 0x26)]
    public partial class MMControlClass : Imci, MMControl, DmciEvents_Event
    {
        /// <summary>
        /// These DispIds must equal those declared on Imci, because the runtime dispatches calls to
        /// the COM object by id.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-552), TypeLibFunc(0x40)]
        public virtual extern void AboutBox();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x610)]
        public virtual extern void OLEDrag();
        [MethodImpl(MethodImplOptions.InternalCall), DispId(-550)]
        public virtual extern void Refresh();
    }

    [Guid("C1A8AF40-1257-101B-8FB0-0020AF039CA3")]
    public enum NotifyConstants
    {
        /// <summary>
        /// Each value is a distinct single bit (1, 2, 4, 8).
        /// </summary>
        mciAborted = 4,
        mciFailure = 8,
        mciNotifySuccessful = 1,
        mciNotifySuperseded = 2
    }

    [Guid("D8898461-742F-11CF-8AEA-00AA00C00905")]
    public enum OLEDropConstants
    {
        mciOLEDropManual = 1,
        mciOLEDropNone = 0
    }

    [Guid("D8898463-742F-11CF-8AEA-00AA00C00905")]
    public enum OLEDropEffectConstants
    {
        mciOLEDropEffectCopy = 1,
        mciOLEDropEffectMove = 2,
        mciOLEDropEffectNone = 0,
        /// <summary>
        /// This is int.MinValue, only the top bit, so it never overlaps the Copy (1) or Move (2)
        /// bits.
        /// </summary>
        mciOLEDropEffectScroll = -2147483648
    }

    [Guid("C1A8AF41-1257-101B-8FB0-0020AF039CA3")]
    public enum OrientationConstants
    {
        /// <summary>
        /// Horizontal is 0, so an unassigned OrientationConstants value reads as horizontal.
        /// </summary>
        mciOrientHorz = 0,
        mciOrientVert = 1
    }

    [Guid("C1A8AF37-1257-101B-8FB0-0020AF039CA3")]
    public enum RecordModeConstants
    {
        /// <summary>
        /// Insert is 0 and is therefore the default value of the enum.
        /// </summary>
        mciRecordInsert = 0,
        mciRecordOverwrite = 1
    }
}
