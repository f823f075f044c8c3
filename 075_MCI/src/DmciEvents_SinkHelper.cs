/*
 * Turns calls made through the DmciEvents interface into calls on ordinary .NET delegates. Code
 * that owns a DmciEvents_SinkHelper assigns handlers to its public delegate fields, one field per
 * interface method. Each interface method reads its own field into a local, checks it for null
 * and, if a handler is set, invokes it with the same arguments, all passed by reference. The
 * internal constructor starts every field at null, so until a handler is assigned the matching
 * method does nothing and leaves its ref arguments as they were. The int m_dwCookie is also kept
 * here for the owning code.
 */
namespace MCI
{
  using System.Runtime.InteropServices;
  
  /// <summary>
  /// ClassInterfaceType.None stops COM from generating a class interface, so COM clients reach
  /// instances only through the DmciEvents interface the class implements. FHidden marks the type
  /// as hidden in a type library. The class is sealed and its constructor is internal, so only code
  /// in this assembly can create instances.
  /// </summary>
  [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
  public sealed class DmciEvents_SinkHelper : DmciEvents
  {
    /// <summary>
    /// Handler for Done, null until the owning code assigns one. Like every delegate field here it
    /// is public, so the owner can assign, combine or clear it directly. The matching method reads
    /// it once per call, so a change takes effect from the next call.
    /// </summary>
    public DmciEvents_DoneEventHandler m_DoneDelegate;
    
    /// <summary>
    /// These nine Click handlers each take a short by reference, like Done. Setting one of them to
    /// null silences only that event and leaves the others alone.
    /// </summary>
    public DmciEvents_BackClickEventHandler m_BackClickDelegate;
    
    public DmciEvents_PrevClickEventHandler m_PrevClickDelegate;
    
    public DmciEvents_NextClickEventHandler m_NextClickDelegate;
    
    public DmciEvents_PlayClickEventHandler m_PlayClickDelegate;
    
    public DmciEvents_PauseClickEventHandler m_PauseClickDelegate;
    
    public DmciEvents_StepClickEventHandler m_StepClickDelegate;
    
    public DmciEvents_StopClickEventHandler m_StopClickDelegate;
    
    public DmciEvents_RecordClickEventHandler m_RecordClickDelegate;
    
    public DmciEvents_EjectClickEventHandler m_EjectClickDelegate;
    
    /// <summary>
    /// The got-focus and lost-focus handlers take no arguments and come in pairs, one pair per
    /// button. Stop declares its lost-focus field before its got-focus field. That order has no
    /// effect, because each method names its field directly.
    /// </summary>
    public DmciEvents_PrevGotFocusEventHandler m_PrevGotFocusDelegate;
    
    public DmciEvents_PrevLostFocusEventHandler m_PrevLostFocusDelegate;
    
    public DmciEvents_NextGotFocusEventHandler m_NextGotFocusDelegate;
    
    public DmciEvents_NextLostFocusEventHandler m_NextLostFocusDelegate;
    
    public DmciEvents_PlayGotFocusEventHandler m_PlayGotFocusDelegate;
    
    public DmciEvents_PlayLostFocusEventHandler m_PlayLostFocusDelegate;
    
    public DmciEvents_PauseGotFocusEventHandler m_PauseGotFocusDelegate;
    
    public DmciEvents_PauseLostFocusEventHandler m_PauseLostFocusDelegate;
    
    public DmciEvents_BackGotFocusEventHandler m_BackGotFocusDelegate;
    
    public DmciEvents_BackLostFocusEventHandler m_BackLostFocusDelegate;
    
    public DmciEvents_StepGotFocusEventHandler m_StepGotFocusDelegate;
    
    public DmciEvents_StepLostFocusEventHandler m_StepLostFocusDelegate;
    
    public DmciEvents_StopLostFocusEventHandler m_StopLostFocusDelegate;
    
    public DmciEvents_StopGotFocusEventHandler m_StopGotFocusDelegate;
    
    public DmciEvents_RecordGotFocusEventHandler m_RecordGotFocusDelegate;
    
    public DmciEvents_RecordLostFocusEventHandler m_RecordLostFocusDelegate;
    
    public DmciEvents_EjectGotFocusEventHandler m_EjectGotFocusDelegate;
    
    public DmciEvents_EjectLostFocusEventHandler m_EjectLostFocusDelegate;
    
    /// <summary>
    /// Takes no arguments, like the focus handlers.
    /// </summary>
    public DmciEvents_StatusUpdateEventHandler m_StatusUpdateDelegate;
    
    /// <summary>
    /// The Completed handlers take an int by reference, where the Click handlers take a short.
    /// </summary>
    public DmciEvents_NextCompletedEventHandler m_NextCompletedDelegate;
    
    public DmciEvents_PlayCompletedEventHandler m_PlayCompletedDelegate;
    
    public DmciEvents_PauseCompletedEventHandler m_PauseCompletedDelegate;
    
    public DmciEvents_BackCompletedEventHandler m_BackCompletedDelegate;
    
    public DmciEvents_StepCompletedEventHandler m_StepCompletedDelegate;
    
    public DmciEvents_StopCompletedEventHandler m_StopCompletedDelegate;
    
    public DmciEvents_RecordCompletedEventHandler m_RecordCompletedDelegate;
    
    public DmciEvents_EjectCompletedEventHandler m_EjectCompletedDelegate;
    
    public DmciEvents_PrevCompletedEventHandler m_PrevCompletedDelegate;
    
    /// <summary>
    /// The OLE handlers carry several ref arguments each. Each delegate signature must match the
    /// interface method that forwards to it, so changing a delegate type here also means changing
    /// that method's parameter list, or the forwarding call will not compile.
    /// </summary>
    public DmciEvents_OLEStartDragEventHandler m_OLEStartDragDelegate;
    
    public DmciEvents_OLEGiveFeedbackEventHandler m_OLEGiveFeedbackDelegate;
    
    public DmciEvents_OLESetDataEventHandler m_OLESetDataDelegate;
    
    public DmciEvents_OLECompleteDragEventHandler m_OLECompleteDragDelegate;
    
    public DmciEvents_OLEDragOverEventHandler m_OLEDragOverDelegate;
    
    public DmciEvents_OLEDragDropEventHandler m_OLEDragDropDelegate;
    
    /// <summary>
    /// The constructor sets this to 0. This class only stores the value; it is public so the code
    /// that creates the helper can read and write it.
    /// </summary>
    public int m_dwCookie;
    
    /// <summary>
    /// Every method below follows this same pattern. The field is copied into a local before the
    /// null check, so a handler cleared on another thread between the check and the call cannot
    /// cause a NullReferenceException. Delegates are immutable, so the local keeps the invocation
    /// list as it was when read. Because a is passed by ref, a value the handler writes to it goes
    /// back to the caller.
    /// </summary>
    public void Done(ref short a)
    {
      DmciEvents_DoneEventHandler doneDelegate = this.m_DoneDelegate;
      if (doneDelegate != null)
      {
        // If several handlers are combined in the field, they run in the order they were added,
        // and each sees the value of a left by the one before. An exception from any handler stops
        // the rest and propagates to the caller of Done.
        doneDelegate(ref a);
      }
    }
    
    /// <summary>
    /// Forwards the short to m_BackClickDelegate. Example: if the caller passes 3 and the handler
    /// sets a to 0, the caller sees 0 after the return. With no handler, the caller still sees 3.
    /// </summary>
    public void BackClick(ref short a)
    {
      DmciEvents_BackClickEventHandler backClickDelegate = this.m_BackClickDelegate;
      if (backClickDelegate != null)
      {
        backClickDelegate(ref a);
      }
    }
    
    /// <summary>
    /// Reads only m_PrevClickDelegate. A handler attached to any other Click field is never called
    /// from here.
    /// </summary>
    public void PrevClick(ref short a)
    {
      DmciEvents_PrevClickEventHandler prevClickDelegate = this.m_PrevClickDelegate;
      if (prevClickDelegate != null)
      {
        prevClickDelegate(ref a);
      }
    }
    
    public void NextClick(ref short a)
    {
      DmciEvents_NextClickEventHandler nextClickDelegate = this.m_NextClickDelegate;
      if (nextClickDelegate != null)
      {
        nextClickDelegate(ref a);
      }
    }
    
    public void PlayClick(ref short a)
    {
      DmciEvents_PlayClickEventHandler playClickDelegate = this.m_PlayClickDelegate;
      if (playClickDelegate != null)
      {
        playClickDelegate(ref a);
      }
    }
    
    public void PauseClick(ref short a)
    {
      DmciEvents_PauseClickEventHandler pauseClickDelegate = this.m_PauseClickDelegate;
      if (pauseClickDelegate != null)
      {
        pauseClickDelegate(ref a);
      }
    }
    
    public void StepClick(ref short a)
    {
      DmciEvents_StepClickEventHandler stepClickDelegate = this.m_StepClickDelegate;
      if (stepClickDelegate != null)
      {
        stepClickDelegate(ref a);
      }
    }
    
    public void StopClick(ref short a)
    {
      DmciEvents_StopClickEventHandler stopClickDelegate = this.m_StopClickDelegate;
      if (stopClickDelegate != null)
      {
        stopClickDelegate(ref a);
      }
    }
    
    public void RecordClick(ref short a)
    {
      DmciEvents_RecordClickEventHandler recordClickDelegate = this.m_RecordClickDelegate;
      if (recordClickDelegate != null)
      {
        recordClickDelegate(ref a);
      }
    }
    
    public void EjectClick(ref short a)
    {
      DmciEvents_EjectClickEventHandler ejectClickDelegate = this.m_EjectClickDelegate;
      if (ejectClickDelegate != null)
      {
        ejectClickDelegate(ref a);
      }
    }
    
    /// <summary>
    /// No arguments flow either way, so the only effect is whatever the handler does. With
    /// m_PrevGotFocusDelegate null, the call returns at once.
    /// </summary>
    public void PrevGotFocus()
    {
      DmciEvents_PrevGotFocusEventHandler prevGotFocusDelegate = this.m_PrevGotFocusDelegate;
      if (prevGotFocusDelegate != null)
      {
        prevGotFocusDelegate();
      }
    }
    
    public void PrevLostFocus()
    {
      DmciEvents_PrevLostFocusEventHandler prevLostFocusDelegate = this.m_PrevLostFocusDelegate;
      if (prevLostFocusDelegate != null)
      {
        prevLostFocusDelegate();
      }
    }
    
    public void NextGotFocus()
    {
      DmciEvents_NextGotFocusEventHandler nextGotFocusDelegate = this.m_NextGotFocusDelegate;
      if (nextGotFocusDelegate != null)
      {
        nextGotFocusDelegate();
      }
    }
    
    public void NextLostFocus()
    {
      DmciEvents_NextLostFocusEventHandler nextLostFocusDelegate = this.m_NextLostFocusDelegate;
      if (nextLostFocusDelegate != null)
      {
        nextLostFocusDelegate();
      }
    }
    
    public void PlayGotFocus()
    {
      DmciEvents_PlayGotFocusEventHandler playGotFocusDelegate = this.m_PlayGotFocusDelegate;
      if (playGotFocusDelegate != null)
      {
        playGotFocusDelegate();
      }
    }
    
    public void PlayLostFocus()
    {
      DmciEvents_PlayLostFocusEventHandler playLostFocusDelegate = this.m_PlayLostFocusDelegate;
      if (playLostFocusDelegate != null)
      {
        playLostFocusDelegate();
      }
    }
    
    public void PauseGotFocus()
    {
      DmciEvents_PauseGotFocusEventHandler pauseGotFocusDelegate = this.m_PauseGotFocusDelegate;
      if (pauseGotFocusDelegate != null)
      {
        pauseGotFocusDelegate();
      }
    }
    
    public void PauseLostFocus()
    {
      DmciEvents_PauseLostFocusEventHandler pauseLostFocusDelegate = this.m_PauseLostFocusDelegate;
      if (pauseLostFocusDelegate != null)
      {
        pauseLostFocusDelegate();
      }
    }
    
    public void BackGotFocus()
    {
      DmciEvents_BackGotFocusEventHandler backGotFocusDelegate = this.m_BackGotFocusDelegate;
      if (backGotFocusDelegate != null)
      {
        backGotFocusDelegate();
      }
    }
    
    public void BackLostFocus()
    {
      DmciEvents_BackLostFocusEventHandler backLostFocusDelegate = this.m_BackLostFocusDelegate;
      if (backLostFocusDelegate != null)
      {
        backLostFocusDelegate();
      }
    }
    
    public void StepGotFocus()
    {
      DmciEvents_StepGotFocusEventHandler stepGotFocusDelegate = this.m_StepGotFocusDelegate;
      if (stepGotFocusDelegate != null)
      {
        stepGotFocusDelegate();
      }
    }
    
    public void StepLostFocus()
    {
      DmciEvents_StepLostFocusEventHandler stepLostFocusDelegate = this.m_StepLostFocusDelegate;
      if (stepLostFocusDelegate != null)
      {
        stepLostFocusDelegate();
      }
    }
    
    /// <summary>
    /// Reads only m_StopLostFocusDelegate. Assigning a handler to m_StopGotFocusDelegate does not
    /// make this method call it.
    /// </summary>
    public void StopLostFocus()
    {
      DmciEvents_StopLostFocusEventHandler stopLostFocusDelegate = this.m_StopLostFocusDelegate;
      if (stopLostFocusDelegate != null)
      {
        stopLostFocusDelegate();
      }
    }
    
    public void StopGotFocus()
    {
      DmciEvents_StopGotFocusEventHandler stopGotFocusDelegate = this.m_StopGotFocusDelegate;
      if (stopGotFocusDelegate != null)
      {
        stopGotFocusDelegate();
      }
    }
    
    public void RecordGotFocus()
    {
      DmciEvents_RecordGotFocusEventHandler recordGotFocusDelegate = this.m_RecordGotFocusDelegate;
      if (recordGotFocusDelegate != null)
      {
        recordGotFocusDelegate();
      }
    }
    
    public void RecordLostFocus()
    {
      DmciEvents_RecordLostFocusEventHandler recordLostFocusDelegate = this.m_RecordLostFocusDelegate;
      if (recordLostFocusDelegate != null)
      {
        recordLostFocusDelegate();
      }
    }
    
    public void EjectGotFocus()
    {
      DmciEvents_EjectGotFocusEventHandler ejectGotFocusDelegate = this.m_EjectGotFocusDelegate;
      if (ejectGotFocusDelegate != null)
      {
        ejectGotFocusDelegate();
      }
    }
    
    public void EjectLostFocus()
    {
      DmciEvents_EjectLostFocusEventHandler ejectLostFocusDelegate = this.m_EjectLostFocusDelegate;
      if (ejectLostFocusDelegate != null)
      {
        ejectLostFocusDelegate();
      }
    }
    
    /// <summary>
    /// With m_StatusUpdateDelegate null this returns without effect. There is no value to pass
    /// back, so the caller cannot tell whether a handler ran.
    /// </summary>
    public void StatusUpdate()
    {
      DmciEvents_StatusUpdateEventHandler statusUpdateDelegate = this.m_StatusUpdateDelegate;
      if (statusUpdateDelegate != null)
      {
        statusUpdateDelegate();
      }
    }
    
    /// <summary>
    /// Passes an int by ref. Example: a caller's 5 reaches the handler as 5 and is still 5
    /// afterward, unless the handler assigns a new value to a.
    /// </summary>
    public void NextCompleted(ref int a)
    {
      DmciEvents_NextCompletedEventHandler nextCompletedDelegate = this.m_NextCompletedDelegate;
      if (nextCompletedDelegate != null)
      {
        nextCompletedDelegate(ref a);
      }
    }
    
    public void PlayCompleted(ref int a)
    {
      DmciEvents_PlayCompletedEventHandler playCompletedDelegate = this.m_PlayCompletedDelegate;
      if (playCompletedDelegate != null)
      {
        playCompletedDelegate(ref a);
      }
    }
    
    public void PauseCompleted(ref int a)
    {
      DmciEvents_PauseCompletedEventHandler pauseCompletedDelegate = this.m_PauseCompletedDelegate;
      if (pauseCompletedDelegate != null)
      {
        pauseCompletedDelegate(ref a);
      }
    }
    
    public void BackCompleted(ref int a)
    {
      DmciEvents_BackCompletedEventHandler backCompletedDelegate = this.m_BackCompletedDelegate;
      if (backCompletedDelegate != null)
      {
        backCompletedDelegate(ref a);
      }
    }
    
    public void StepCompleted(ref int a)
    {
      DmciEvents_StepCompletedEventHandler stepCompletedDelegate = this.m_StepCompletedDelegate;
      if (stepCompletedDelegate != null)
      {
        stepCompletedDelegate(ref a);
      }
    }
    
    public void StopCompleted(ref int a)
    {
      DmciEvents_StopCompletedEventHandler stopCompletedDelegate = this.m_StopCompletedDelegate;
      if (stopCompletedDelegate != null)
      {
        stopCompletedDelegate(ref a);
      }
    }
    
    public void RecordCompleted(ref int a)
    {
      DmciEvents_RecordCompletedEventHandler recordCompletedDelegate = this.m_RecordCompletedDelegate;
      if (recordCompletedDelegate != null)
      {
        recordCompletedDelegate(ref a);
      }
    }
    
    public void EjectCompleted(ref int a)
    {
      DmciEvents_EjectCompletedEventHandler ejectCompletedDelegate = this.m_EjectCompletedDelegate;
      if (ejectCompletedDelegate != null)
      {
        ejectCompletedDelegate(ref a);
      }
    }
    
    /// <summary>
    /// Same pattern as the other Completed methods, reading only m_PrevCompletedDelegate.
    /// </summary>
    public void PrevCompleted(ref int a)
    {
      DmciEvents_PrevCompletedEventHandler prevCompletedDelegate = this.m_PrevCompletedDelegate;
      if (prevCompletedDelegate != null)
      {
        prevCompletedDelegate(ref a);
      }
    }
    
    /// <summary>
    /// Both a and b are by ref. The handler may therefore replace the DataObject reference itself,
    /// not only change the object it points to, and the caller then sees the new reference. The
    /// same applies to the int b.
    /// </summary>
    public void OLEStartDrag(ref DataObject a, ref int b)
    {
      DmciEvents_OLEStartDragEventHandler oLEStartDragDelegate = this.m_OLEStartDragDelegate;
      if (oLEStartDragDelegate != null)
      {
        oLEStartDragDelegate(ref a, ref b);
      }
    }
    
    /// <summary>
    /// The bool b is passed by ref along with the int a. If the handler sets b to true, the caller
    /// reads true after the return; with no handler, both keep the caller's values.
    /// </summary>
    public void OLEGiveFeedback(ref int a, ref bool b)
    {
      DmciEvents_OLEGiveFeedbackEventHandler oLEGiveFeedbackDelegate = this.m_OLEGiveFeedbackDelegate;
      if (oLEGiveFeedbackDelegate != null)
      {
        oLEGiveFeedbackDelegate(ref a, ref b);
      }
    }
    
    /// <summary>
    /// Here the second argument is a short, where OLEStartDrag uses an int. Both are forwarded by
    /// ref in the same order.
    /// </summary>
    public void OLESetData(ref DataObject a, ref short b)
    {
      DmciEvents_OLESetDataEventHandler oLESetDataDelegate = this.m_OLESetDataDelegate;
      if (oLESetDataDelegate != null)
      {
        oLESetDataDelegate(ref a, ref b);
      }
    }
    
    /// <summary>
    /// Has a single int by ref, forwarded unchanged to m_OLECompleteDragDelegate.
    /// </summary>
    public void OLECompleteDrag(ref int a)
    {
      DmciEvents_OLECompleteDragEventHandler oLECompleteDragDelegate = this.m_OLECompleteDragDelegate;
      if (oLECompleteDragDelegate != null)
      {
        oLECompleteDragDelegate(ref a);
      }
    }
    
    /// <summary>
    /// All seven arguments are forwarded by ref in the order received, so the handler's parameter
    /// order must match a through g exactly. The shorts c, d and g and the floats e and f each come
    /// back to the caller with whatever the handler left in them.
    /// </summary>
    public void OLEDragOver(ref DataObject a, ref int b, ref short c, ref short d, ref float e, ref float f, ref short g)
    {
      DmciEvents_OLEDragOverEventHandler oLEDragOverDelegate = this.m_OLEDragOverDelegate;
      if (oLEDragOverDelegate != null)
      {
        oLEDragOverDelegate(ref a, ref b, ref c, ref d, ref e, ref f, ref g);
      }
    }
    
    /// <summary>
    /// Takes the same arguments as OLEDragOver minus the final short, forwarded by ref in the same
    /// order.
    /// </summary>
    public void OLEDragDrop(ref DataObject a, ref int b, ref short c, ref short d, ref float e, ref float f)
    {
      DmciEvents_OLEDragDropEventHandler oLEDragDropDelegate = this.m_OLEDragDropDelegate;
      if (oLEDragDropDelegate != null)
      {
        oLEDragDropDelegate(ref a, ref b, ref c, ref d, ref e, ref f);
      }
    }
    
    /// <summary>
    /// Sets every field to its default explicitly: the cookie to 0 and each of the 44 delegate
    /// fields to null. No event reaches a handler until the owning code assigns one.
    /// </summary>
    internal DmciEvents_SinkHelper()
    {
      this.m_dwCookie = 0;
      this.m_DoneDelegate = null;
      this.m_BackClickDelegate = null;
      this.m_PrevClickDelegate = null;
      this.m_NextClickDelegate = null;
      this.m_PlayClickDelegate = null;
      this.m_PauseClickDelegate = null;
      this.m_StepClickDelegate = null;
      this.m_StopClickDelegate = null;
      this.m_RecordClickDelegate = null;
      this.m_EjectClickDelegate = null;
      this.m_PrevGotFocusDelegate = null;
      this.m_PrevLostFocusDelegate = null;
      this.m_NextGotFocusDelegate = null;
      this.m_NextLostFocusDelegate = null;
      this.m_PlayGotFocusDelegate = null;
      this.m_PlayLostFocusDelegate = null;
      this.m_PauseGotFocusDelegate = null;
      this.m_PauseLostFocusDelegate = null;
      this.m_BackGotFocusDelegate = null;
      this.m_BackLostFocusDelegate = null;
      this.m_StepGotFocusDelegate = null;
      this.m_StepLostFocusDelegate = null;
      this.m_StopLostFocusDelegate = null;
      this.m_StopGotFocusDelegate = null;
      this.m_RecordGotFocusDelegate = null;
      this.m_RecordLostFocusDelegate = null;
      this.m_EjectGotFocusDelegate = null;
      this.m_EjectLostFocusDelegate = null;
      this.m_StatusUpdateDelegate = null;
      this.m_NextCompletedDelegate = null;
      this.m_PlayCompletedDelegate = null;
      this.m_PauseCompletedDelegate = null;
      this.m_BackCompletedDelegate = null;
      this.m_StepCompletedDelegate = null;
      this.m_StopCompletedDelegate = null;
      this.m_RecordCompletedDelegate = null;
      this.m_EjectCompletedDelegate = null;
      this.m_PrevCompletedDelegate = null;
      this.m_OLEStartDragDelegate = null;
      this.m_OLEGiveFeedbackDelegate = null;
      this.m_OLESetDataDelegate = null;
      this.m_OLECompleteDragDelegate = null;
      this.m_OLEDragOverDelegate = null;
      this.m_OLEDragDropDelegate = null;
    }
  }
}
