namespace DIRECTINPUTMANAGERLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComEventInterface(typeof(_DDirectInputManagerEvents), typeof(_DDirectInputManagerEvents_EventProvider))]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ComVisible(false)]
    public interface _DDirectInputManagerEvents_Event
    {
        event _DDirectInputManagerEvents_DirectionChangeEventHandler DirectionChange;
        event _DDirectInputManagerEvents_ButtonChangeEventHandler ButtonChange;
    }
    internal sealed partial class _DDirectInputManagerEvents_EventProvider
    {
        event _DDirectInputManagerEvents_ButtonChangeEventHandler _DDirectInputManagerEvents_Event.ButtonChange { add { add_ButtonChange(value); } remove { remove_ButtonChange(value); } }
        event _DDirectInputManagerEvents_DirectionChangeEventHandler _DDirectInputManagerEvents_Event.DirectionChange { add { add_DirectionChange(value); } remove { remove_DirectionChange(value); } }
    }

    /// <summary>
    /// The control's dispatch interface. Its IID is the one before the events interface's, as
    /// the type library numbers them; the wrapper calls no member on it.
    /// </summary>
    [ComImport, Guid("97F59326-883A-11D2-B890-00104B2BA6E6"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface _DDirectInputManager
    {
    }

    [ComImport, Guid("97F59326-883A-11D2-B890-00104B2BA6E6"), CoClass(typeof(DirectInputManagerClass))]
    public interface DirectInputManager : _DDirectInputManager, _DDirectInputManagerEvents_Event
    {
    }

    [ComImport, Guid("97F59328-883A-11D2-B890-00104B2BA6E6"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl), ComSourceInterfaces("DIRECTINPUTMANAGERLib._DDirectInputManagerEvents\0\0")]
    public class DirectInputManagerClass : _DDirectInputManager, DirectInputManager, _DDirectInputManagerEvents_Event
    {
        public virtual extern event _DDirectInputManagerEvents_DirectionChangeEventHandler DirectionChange;
        public virtual extern event _DDirectInputManagerEvents_ButtonChangeEventHandler ButtonChange;
    }
}
