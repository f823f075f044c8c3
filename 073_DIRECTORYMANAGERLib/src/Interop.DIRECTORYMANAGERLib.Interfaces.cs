using System;
using System.Runtime.InteropServices;

namespace DIRECTORYMANAGERLib {
    // Coclass and event interfaces that the classes in Interop.DIRECTORYMANAGERLib.cs list, in the
    // shape tlbimp gives them: each coclass interface carries its default interface's IID.
    [ComImport]
    [Guid("7DBBBB61-0A24-11D0-9C96-444553540000")]
    [CoClass(typeof(DirectoryManagerClass))]
    public interface DirectoryManager : _DDirectoryManager, _DDirectoryManagerEvents_Event {
    }
    [ComImport]
    [Guid("CB1ED4A4-D57D-11D3-A312-0050DABB0ACD")]
    [CoClass(typeof(FILEINFOSClass))]
    public interface FILEINFOS : IFileInfos {
    }
    [ComImport]
    [Guid("7DBBBB69-0A24-11D0-9C96-444553540000")]
    [CoClass(typeof(STRINGCOLLECTIONClass))]
    public interface STRINGCOLLECTION : IStringCollection {
    }
    [ComEventInterface(typeof(_DDirectoryManagerEvents), typeof(_DDirectoryManagerEvents_EventProvider))]
    [ComVisible(false)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface _DDirectoryManagerEvents_Event {
        event _DDirectoryManagerEvents_FileFoundEventHandler FileFound;
        event _DDirectoryManagerEvents_SearchDoneEventHandler SearchDone;
        event _DDirectoryManagerEvents_FileSearchErrorEventHandler FileSearchError;
        event _DDirectoryManagerEvents_SearchingDirectoryEventHandler SearchingDirectory;
    }
    internal sealed partial class _DDirectoryManagerEvents_EventProvider {
        // tlbimp's Finalize override, which C# spells as a destructor: unadvise every sink still
        // connected and release the connection point.
        ~_DDirectoryManagerEvents_EventProvider() {
            Unadvise();
        }
        private void Unadvise() {
            lock (this) {
                if (m_ConnectionPoint == null) return;
                foreach (_DDirectoryManagerEvents_SinkHelper sinkHelper in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);
                Marshal.ReleaseComObject(m_ConnectionPoint);
                m_ConnectionPoint = null;
                m_aEventSinkHelpers = null;
            }
        }
    }
}
