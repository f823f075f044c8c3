// Stands in for the ACCESSIBLEDIALOGSLib type library (interop declarations of the accessible
// dialog controls), which no part of the repo holds. Only the members that the 066 Ax wrappers
// call are declared. DispIds come from the wrappers; the gaps in their numbering give those of the
// methods. The interfaces' IIDs appear nowhere in the repo, so none is given here.
namespace ACCESSIBLEDIALOGSLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// A set of colours for one kind of dialog element. The wrappers only pass it through.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ColorScheme
    {
    }

    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IAccessibleDialogCtrl
    {
        [DispId(1)] short PreferredPointSize { get; set; }
        [DispId(2)] int EnableDialogEnlargement { get; set; }
        [DispId(3)] string Button { get; set; }
        [DispId(4)] string Edit { get; set; }
        [DispId(5)] string RadioButton { get; set; }
        [DispId(6)] string CheckBox { get; set; }
        [DispId(7)] string ComboBox { get; set; }
        [DispId(8)] void SetReadingVoice([MarshalAs(UnmanagedType.IDispatch)] object voice);
        [DispId(9)] int EnableDialogReading { get; set; }
        [DispId(10)] object ReadKeys { get; }
        [DispId(11)] int DisallowEnlargement { get; set; }
        [DispId(12)] int DisallowReading { get; set; }
        [DispId(13)] ColorScheme EditColors { get; }
        [DispId(14)] ColorScheme DialogColors { get; }
        [DispId(15)] ColorScheme StaticColors { get; }
        [DispId(16)] ColorScheme ListBoxColors { get; }
        [DispId(17)] ColorScheme ScrollBarColors { get; }
        [DispId(18)] ColorScheme ButtonColors { get; }
        [DispId(19)] int MousePointer { get; set; }
        [DispId(20)] string ListBox { get; set; }
        [DispId(21)] string ListView { get; set; }
        [DispId(22)] string Selected { get; set; }
        [DispId(23)] string Unselected { get; set; }
        [DispId(24)] int EchoEditCharacters { get; set; }
        [DispId(25)] string EmptyList { get; set; }
        [DispId(26)] string UnknownControl { get; set; }
    }

    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IFixedSizeFileDialog
    {
        [DispId(1)] int CancelError { get; set; }
        [DispId(2)] string DefaultExt { get; set; }
        [DispId(3)] string DialogTitle { get; set; }
        [DispId(4)] string FileName { get; set; }
        [DispId(5)] string FileTitle { get; }
        [DispId(6)] string Filter { get; set; }
        [DispId(7)] int FilterIndex { get; set; }
        [DispId(8)] int Flags { get; set; }
        [DispId(9)] string InitDir { get; set; }
        [DispId(10)] void ShowOpen();
        [DispId(11)] void ShowSave();
        [DispId(12)] string LibDir { get; set; }
    }
}
