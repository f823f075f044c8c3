/*
 * Declares the managed view of a COM component that is queried with words: dispatch interfaces and
 * coclasses whose extern members the runtime routes to the COM object, plus an event provider for
 * the component's events. Each query passes a word marshaled as a BSTR and receives an IDispatch
 * object back. Dispatch IDs, not member names, tie each class member to its interface counterpart.
 * The event provider is built from the component's runtime callable wrapper, and Init then finds
 * the connection point and starts an empty sink list.
 */
namespace LEXICALINTERFACELib
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  using System.Runtime.InteropServices.ComTypes;
  using System.Collections;

  /// <summary>
  /// Hidden from type library browsers and given no generated class interface, so callers only
  /// reach it through the events interface it implements.
  /// </summary>
  [TypeLibType((System.Int16)(TypeLibTypeFlags.FHidden)), ClassInterface((System.Int16)0)]
  public sealed class _DLexicalInterfaceEvents_SinkHelper : _DLexicalInterfaceEvents
  {
    /// <summary>
    /// Starts at 0, which marks a helper that holds no registration cookie yet.
    /// </summary>
    public int m_dwCookie;

    internal _DLexicalInterfaceEvents_SinkHelper()
    {
      this.m_dwCookie = 0;
    }
  }

  internal sealed partial class _DLexicalInterfaceEvents_EventProvider : _DLexicalInterfaceEvents_Event, IDisposable
  {
    /// <summary>
    /// Comes from casting the wrapper in the constructor, so it is set before Init can use it.
    /// </summary>
    private IConnectionPointContainer m_ConnectionPointContainer;
    /// <summary>
    /// Holds the sink helpers for this provider; Init replaces it with a new empty list.
    /// </summary>
    private ArrayList m_aEventSinkHelpers;
    /// <summary>
    /// Holds the connection point that Init found, so later calls need not look it up again.
    /// </summary>
    private IConnectionPoint m_ConnectionPoint;

    private void Init()
    {
      IConnectionPoint connectionPoint = (IConnectionPoint) null;
      // The events interface ID is built from these 16 bytes instead of parsed from a string.
      Guid guid = new Guid(new byte[] { (byte) 2, (byte) 23, (byte) 166, (byte) 50, (byte) 95, (byte) 163, (byte) 207, (byte) 17, (byte) 181, (byte) 9, (byte) 68, (byte) 69, (byte) 83, (byte) 84, (byte) 0, (byte) 0 });
      // Asks the container for the connection point matching that interface ID; the result comes
      // back through the out parameter.
      this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
      this.m_ConnectionPoint = (IConnectionPoint) connectionPoint;
      this.m_aEventSinkHelpers = new ArrayList();
    }

    public _DLexicalInterfaceEvents_EventProvider(object RCWFromWhichToGetOurConnectionPointContainer)
    {
      // The cast queries the COM object for IConnectionPointContainer, so a wrapper that lacks it
      // makes the constructor throw.
      this.m_ConnectionPointContainer = (IConnectionPointContainer) RCWFromWhichToGetOurConnectionPointContainer;
    }

    public void Dispose()
    {
      this.Unadvise();
      // Called after Unadvise, so the finalizer does not repeat that cleanup.
      GC.SuppressFinalize((object) this);
    }
  }

  /// <summary>
  /// Creatable COM class identified by this CLSID; its members have no managed body.
  /// </summary>
  [ComImport, Guid("32A61712-A35F-11CF-B509-444553540000"), TypeLibType((short) 2), ClassInterface((short) 0)]
  public class CEntryClass : IEntry, CEntry
  {
    /// <summary>
    /// SpecialName with dispatch ID 6 marks this as the getter of an indexed property that takes an
    /// int index.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(6)]
    [return: MarshalAs(UnmanagedType.IDispatch)]
    public virtual extern object get_Definitions(int index);
  }

  /// <summary>
  /// InterfaceType 2 makes this a pure dispatch interface, so calls go through IDispatch by
  /// dispatch ID.
  /// </summary>
  [ComImport, Guid("32A61711-A35F-11CF-B509-444553540000"), TypeLibType((short) 4096), InterfaceType((short) 2)]
  public interface IEntry
  {
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), SpecialName, DispId(6)]
    [return: MarshalAs(UnmanagedType.IDispatch)]
    object get_Definitions(int index);
  }

  /// <summary>
  /// The doubled null ends the list of event source interfaces, which has one entry here.
  /// </summary>
  [ComImport, Guid("32A61703-A35F-11CF-B509-444553540000"), TypeLibType((short) 38), ComSourceInterfaces("LEXICALINTERFACELib._DLexicalInterfaceEvents\0\0"), ClassInterface((short) 0)]
  public class LexicalInterfaceClass : _DLexicalInterface, LexicalInterface, _DLexicalInterfaceEvents_Event
  {
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(12)]
    [return: MarshalAs(UnmanagedType.IDispatch)]
    public virtual extern object GetDefinition([MarshalAs(UnmanagedType.BStr)] string word);
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(13)]
    [return: MarshalAs(UnmanagedType.IDispatch)]
    public virtual extern object GetSynonyms([MarshalAs(UnmanagedType.BStr)] string word);
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(14)]
    [return: MarshalAs(UnmanagedType.IDispatch)]
    public extern virtual object GetAntonyms([MarshalAs(UnmanagedType.BStr)] string word);
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(15)]
    [return: MarshalAs(UnmanagedType.IDispatch)]
    public virtual extern object GetPronunciation([MarshalAs(UnmanagedType.BStr)] string word);
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(16)]
    [return: MarshalAs(UnmanagedType.IDispatch)]
    public virtual extern object GetSyllables([MarshalAs(UnmanagedType.BStr)] string word);
    /// <summary>
    /// -552 is the standard dispatch ID for an about box.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-552)]
    public virtual extern void AboutBox();
  }

  [ComImport, Guid("32A61701-A35F-11CF-B509-444553540000"), TypeLibType((short) 4112), InterfaceType((short) 2)]
  public interface _DLexicalInterface
  {
    /// <summary>
    /// Dispatch IDs 12 to 16 and -552 match those on LexicalInterfaceClass, so both reach the same
    /// members.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(12)]
    [return: MarshalAs(UnmanagedType.IDispatch)]
    object GetDefinition([MarshalAs(UnmanagedType.BStr)] string word);
    [DispId(13), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.IDispatch)]
    object GetSynonyms([MarshalAs(UnmanagedType.BStr)] string word);
    [DispId(14), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.IDispatch)]
    object GetAntonyms([MarshalAs(UnmanagedType.BStr)] string word);
    [DispId(15), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.IDispatch)]
    object GetPronunciation([MarshalAs(UnmanagedType.BStr)] string word);
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(16)]
    [return: MarshalAs(UnmanagedType.IDispatch)]
    object GetSyllables([MarshalAs(UnmanagedType.BStr)] string word);
    [DispId(-552), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    void AboutBox();
  }
}
