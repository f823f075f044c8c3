using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace APPWMSPYLib;

// The control's dispatch interface, coclass interface, coclass and event interface, in the shape
// tlbimp gives them. Their GUIDs follow the events IID (...C225) the way this library family's
// controls number theirs: dispatch interface one below it, coclass one above.
[ComImport]
[Guid("6984C224-6B32-11D1-B5D2-00A0248C52EC")]
[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
public interface _DAppWMSpy
{
}

[ComImport]
[Guid("6984C224-6B32-11D1-B5D2-00A0248C52EC")]
[CoClass(typeof(AppWMSpyClass))]
public interface AppWMSpy : _DAppWMSpy, _DAppWMSpyEvents_Event
{
}

[ComImport]
[Guid("6984C226-6B32-11D1-B5D2-00A0248C52EC")]
[ClassInterface(ClassInterfaceType.None)]
[ComSourceInterfaces("APPWMSPYLib._DAppWMSpyEvents\0\0")]
[TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FCanCreate)]
public class AppWMSpyClass : _DAppWMSpy, AppWMSpy, _DAppWMSpyEvents_Event
{
    public virtual extern event _DAppWMSpyEvents_AppActivatedEventHandler AppActivated;

    public virtual extern event _DAppWMSpyEvents_AppDeactivatedEventHandler AppDeactivated;
}

[ComEventInterface(typeof(_DAppWMSpyEvents), typeof(_DAppWMSpyEvents_EventProvider))]
[ComVisible(false)]
[TypeLibType(TypeLibTypeFlags.FHidden)]
public interface _DAppWMSpyEvents_Event
{
    event _DAppWMSpyEvents_AppActivatedEventHandler AppActivated;

    event _DAppWMSpyEvents_AppDeactivatedEventHandler AppDeactivated;
}
