/*
 * Wraps a COM multimedia control in a Windows Forms AxHost, so a form can host it and use it
 * through typed .NET members. AxHost creates the COM object from the class id passed to the
 * constructor. AttachInterfaces then stores that object as the typed Imci interface in ocx, and
 * CreateSink connects an AxMMControlEventMulticaster to the object's DmciEvents connection point
 * through a cookie that DetachSink later disconnects. Each property and public method first checks
 * ocx for null and throws InvalidActiveXStateException, so none of them work until attachment has
 * succeeded. The internal RaiseOn methods let code in this assembly fire the matching public
 * events.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Security.Permissions;
using System.Drawing;
using System.Resources;

namespace AxMCI
{
	/// <summary>
	/// The class id here is the same string the constructor passes to AxHost, which uses the
	/// constructor's copy to create the COM object. If one changes, the other must change with it.
	/// DefaultProperty names _Command, the member with DispId 0. DefaultEvent makes BackClick the
	/// event the designer wires up on a double-click. DesignTimeVisible lets the control appear in
	/// the designer.
	/// </summary>
	[DefaultProperty("_Command")]
	[System.Windows.Forms.AxHost.ClsidAttribute("{c1a8af25-1257-101b-8fb0-0020af039ca3}")]
	[DesignTimeVisible(true)]
	[DefaultEvent("BackClick")]
	public class AxMMControl : System.Windows.Forms.AxHost
	{
		/// <summary>
		/// Typed view of the hosted COM object, set only by AttachInterfaces. It stays null before
		/// attachment or when the cast there fails, and each property and public method below tests
		/// it before use.
		/// </summary>
		private MCI.Imci ocx;
		/// <summary>
		/// Sink object that CreateSink builds with a reference to this host and passes to the
		/// connection point. It is held here for as long as the connection is used.
		/// </summary>
		private AxMMControlEventMulticaster eventMulticaster;
		/// <summary>
		/// Connection returned when the sink is attached to the COM object. DetachSink calls
		/// Disconnect on it, and it stays null if CreateSink never got as far as assigning it.
		/// </summary>
		private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
		/// <summary>
		/// Events that carry typed argument objects. Each is fired only through its RaiseOn method
		/// below, which passes the sender and argument object it receives to the handlers
		/// unchanged.
		/// </summary>
		public event DmciEvents_DoneEventHandler Done;
		public event DmciEvents_BackClickEventHandler BackClick;
		public event DmciEvents_PrevClickEventHandler PrevClick;
		public event DmciEvents_NextClickEventHandler NextClick;
		public event DmciEvents_PlayClickEventHandler PlayClick;
		public event DmciEvents_PauseClickEventHandler PauseClick;
		public event DmciEvents_StepClickEventHandler StepClick;
		public event DmciEvents_StopClickEventHandler StopClick;
		public event DmciEvents_RecordClickEventHandler RecordClick;
		public event DmciEvents_EjectClickEventHandler EjectClick;
		/// <summary>
		/// Focus events use plain System.EventHandler and so carry no data of their own. The Stop
		/// pair is declared lost-then-got, unlike the other pairs, and its raise methods follow the
		/// same order.
		/// </summary>
		public event System.EventHandler PrevGotFocus;
		public event System.EventHandler PrevLostFocus;
		public event System.EventHandler NextGotFocus;
		public event System.EventHandler NextLostFocus;
		public event System.EventHandler PlayGotFocus;
		public event System.EventHandler PlayLostFocus;
		public event System.EventHandler PauseGotFocus;
		public event System.EventHandler PauseLostFocus;
		public event System.EventHandler BackGotFocus;
		public event System.EventHandler BackLostFocus;
		public event System.EventHandler StepGotFocus;
		public event System.EventHandler StepLostFocus;
		public event System.EventHandler StopLostFocus;
		public event System.EventHandler StopGotFocus;
		public event System.EventHandler RecordGotFocus;
		public event System.EventHandler RecordLostFocus;
		public event System.EventHandler EjectGotFocus;
		public event System.EventHandler EjectLostFocus;
		/// <summary>
		/// StatusUpdate also uses plain EventHandler and carries no event data.
		/// </summary>
		public event System.EventHandler StatusUpdate;
		/// <summary>
		/// Completion events, one per name from Next to Prev, each with its own argument class.
		/// </summary>
		public event DmciEvents_NextCompletedEventHandler NextCompleted;
		public event DmciEvents_PlayCompletedEventHandler PlayCompleted;
		public event DmciEvents_PauseCompletedEventHandler PauseCompleted;
		public event DmciEvents_BackCompletedEventHandler BackCompleted;
		public event DmciEvents_StepCompletedEventHandler StepCompleted;
		public event DmciEvents_StopCompletedEventHandler StopCompleted;
		public event DmciEvents_RecordCompletedEventHandler RecordCompleted;
		public event DmciEvents_EjectCompletedEventHandler EjectCompleted;
		public event DmciEvents_PrevCompletedEventHandler PrevCompleted;
		/// <summary>
		/// OLE drag-and-drop events, each with its own argument class, fired through the last six
		/// raise methods.
		/// </summary>
		public event DmciEvents_OLEStartDragEventHandler OLEStartDrag;
		public event DmciEvents_OLEGiveFeedbackEventHandler OLEGiveFeedback;
		public event DmciEvents_OLESetDataEventHandler OLESetData;
		public event DmciEvents_OLECompleteDragEventHandler OLECompleteDrag;
		public event DmciEvents_OLEDragOverEventHandler OLEDragOver;
		public event DmciEvents_OLEDragDropEventHandler OLEDragDrop;

		/// <summary>
		/// Hands the class id to AxHost, which uses it to create the COM object. No COM member is
		/// touched here.
		/// </summary>
		public AxMMControl() : base("c1a8af25-1257-101b-8fb0-0020af039ca3")
		{
			// Registers AboutBox with AxHost so that its About action reaches the COM control's
			// own method. AboutBox throws if ocx is still null when that action runs.
			SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
		}

		/// <summary>
		/// String wrapper with DispId 21, hidden from designer code serialization. Both accessors
		/// follow the pattern used throughout this class: throw when ocx is null, otherwise forward
		/// to the COM object with no caching and no validation. A null or empty string passes
		/// straight through.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(21)]
		public virtual string DeviceType
		{
			get
			{
				// Example: if GetOcx did not yield an Imci, ocx is null and reading DeviceType
				// throws InvalidActiveXStateException carrying the name DeviceType and the kind
				// PropertyGet. The name string is a literal, so renaming the property means
				// updating it in both accessors.
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeviceType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.DeviceType;	
			}
			set
			{
				// Same guard on the write path. The kind is PropertySet, so the exception shows
				// whether a read or a write hit the missing object.
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeviceType", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.DeviceType = value;	
			}
		}

		/// <summary>
		/// Bool forwarded to the COM member with DispId 2. Nothing is stored in this class, so each
		/// read goes to the COM object and reflects whatever that object currently holds.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(2)]
		public virtual bool AutoEnable
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutoEnable", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.AutoEnable;	
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutoEnable", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.AutoEnable = value;	
			}
		}

		/// <summary>
		/// First of a run of Visible flags, DispIds 3 to 11, one per name from Prev to Eject. Each
		/// is a plain bool passed through with no caching.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(3)]
		public virtual bool PrevVisible
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrevVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.PrevVisible;	
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrevVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.PrevVisible = value;	
			}
		}

		/// <summary>
		/// The null check comes before the value is used, so a set made while detached is lost
		/// rather than kept for later. Setting it again after attachment is the only way to apply
		/// it.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(4)]
		public virtual bool NextVisible
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NextVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.NextVisible;	
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NextVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.NextVisible = value;	
			}
		}

		/// <summary>
		/// Like the other hidden wrappers, this gets no line in generated designer code. A
		/// design-time value survives, if at all, through AxHost's persisted control state rather
		/// than through this setter.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(5)]
		public virtual bool PlayVisible
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PlayVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.PlayVisible;	
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PlayVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.PlayVisible = value;	
			}
		}

		/// <summary>
		/// Bool at DispId 6. Its exception label is the literal string PauseVisible.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(6)]
		public virtual bool PauseVisible
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PauseVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.PauseVisible;	
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PauseVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.PauseVisible = value;	
			}
		}

		/// <summary>
		/// Bool at DispId 7, forwarded in both directions with the standard null guard.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(7)]
		public virtual bool BackVisible
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BackVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.BackVisible;	
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BackVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.BackVisible = value;	
			}
		}

		/// <summary>
		/// Bool at DispId 8. No range or state check applies, because a bool has only two values.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(8)]
		public virtual bool StepVisible
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StepVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.StepVisible;	
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StepVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.StepVisible = value;	
			}
		}

		/// <summary>
		/// Bool at DispId 9, same guard and forwarding as its neighbours.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(9)]
		public virtual bool StopVisible
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StopVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.StopVisible;	
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StopVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.StopVisible = value;	
			}
		}

		/// <summary>
		/// Bool at DispId 10, forwarded unchanged.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(10)]
		public virtual bool RecordVisible
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RecordVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.RecordVisible;	
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RecordVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.RecordVisible = value;	
			}
		}

		/// <summary>
		/// Last of the Visible run at DispId 11. DispId 12 starts the matching Enabled run.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(11)]
		public virtual bool EjectVisible
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EjectVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.EjectVisible;	
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EjectVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.EjectVisible = value;	
			}
		}

		/// <summary>
		/// Enabled flags, DispIds 12 to 20, mirror the Visible run in the same Prev-to-Eject order.
		/// They are separate COM values from AutoEnable at DispId 2. This wrapper does not relate
		/// them, so any link between them lies inside the COM control.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(12)]
		public virtual bool PrevEnabled
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrevEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.PrevEnabled;	
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrevEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.PrevEnabled = value;	
			}
		}

		/// <summary>
		/// Bool at DispId 13, forwarded with the standard guard.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(13)]
		public virtual bool NextEnabled
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NextEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.NextEnabled;	
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NextEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.NextEnabled = value;	
			}
		}

		/// <summary>
		/// Bool at DispId 14. Reads are not cached, so two reads in a row can differ if the COM
		/// object changes it.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(14)]
		public virtual bool PlayEnabled
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PlayEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.PlayEnabled;	
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PlayEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.PlayEnabled = value;	
			}
		}

		/// <summary>
		/// Bool at DispId 15, forwarded unchanged.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(15)]
		public virtual bool PauseEnabled
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PauseEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.PauseEnabled;	
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PauseEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.PauseEnabled = value;	
			}
		}

		/// <summary>
		/// Bool at DispId 16, forwarded unchanged.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(16)]
		public virtual bool BackEnabled
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BackEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.BackEnabled;	
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BackEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.BackEnabled = value;	
			}
		}

		/// <summary>
		/// Bool at DispId 17, forwarded with the standard guard.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(17)]
		public virtual bool StepEnabled
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StepEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.StepEnabled;	
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StepEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.StepEnabled = value;	
			}
		}

		/// <summary>
		/// Bool at DispId 18, forwarded with the standard guard.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(18)]
		public virtual bool StopEnabled
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StopEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.StopEnabled;	
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StopEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.StopEnabled = value;	
			}
		}

		/// <summary>
		/// Bool at DispId 19, forwarded unchanged.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(19)]
		public virtual bool RecordEnabled
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RecordEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.RecordEnabled;	
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RecordEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.RecordEnabled = value;	
			}
		}

		/// <summary>
		/// DispId 20 ends the Enabled run. DeviceType takes 21 and FileName takes 22, so
		/// declaration order in this class does not follow DispId order.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(20)]
		public virtual bool EjectEnabled
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EjectEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.EjectEnabled;	
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EjectEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.EjectEnabled = value;	
			}
		}

		/// <summary>
		/// String forwarded unchanged. No path check, existence test or normalisation happens in
		/// this wrapper.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(22)]
		public virtual string FileName
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FileName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.FileName;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FileName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.FileName = value;
			}
		}

		/// <summary>
		/// Browsable(false) keeps Command out of the property grid as well as out of generated
		/// code, so it is reached only from code at run time. It is a separate member from _Command
		/// at DispId 0, even though both are strings.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(23)]
		public virtual string Command
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Command", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Command;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Command", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Command = value;
			}
		}

		/// <summary>
		/// Bool hidden from both the property grid and serialization, with DispId 24.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(24)]
		public virtual bool Notify
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Notify", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Notify;			
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Notify", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Notify = value;
			}
		}

		/// <summary>
		/// Bool hidden from the grid, with DispId 25. Like every wrapper here, it forwards the
		/// value and adds no waiting of its own.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(25)]
		public virtual bool Wait
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Wait", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Wait;			
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Wait", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Wait = value;
			}
		}

		/// <summary>
		/// Bool at DispId 26. Unlike its hidden neighbours it stays visible in the property grid.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(26)]
		public virtual bool Shareable
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Shareable", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Shareable;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Shareable", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Shareable = value;
			}
		}

		/// <summary>
		/// Enum-typed wrapper. C# lets any integer be cast to an enum, and no check here rejects a
		/// value outside the named members, so such a value reaches the COM object unchanged.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(27)]
		public virtual MCI.OrientationConstants Orientation
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Orientation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Orientation;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Orientation", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Orientation = value;
			}
		}

		/// <summary>
		/// String at DispId 28. It has a setter as well as a getter, and both are forwarded with
		/// the same guard.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		[DispId(28)]
		public virtual string ErrorMessage
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ErrorMessage", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.ErrorMessage;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ErrorMessage", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.ErrorMessage = value;	
			}
		}

		/// <summary>
		/// 32-bit int at DispId 29, passed through without any bounds check against To or other
		/// values.
		/// </summary>
		[Browsable(false)]
		[DispId(29)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int From
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("From", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.From;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("From", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.From = value;
			}
		}

		/// <summary>
		/// 32-bit int at DispId 30. This wrapper does not compare it with From, so any ordering
		/// rule between the two lies in the COM object.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(30)]
		public virtual int To
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("To", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.To;		
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("To", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.To = value;
			}
		}

		/// <summary>
		/// Bool at DispId 31, hidden from the grid. It is writable here, and whether the COM object
		/// accepts a write is decided there.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(31)]
		public virtual bool CanEject
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CanEject", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.CanEject;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CanEject", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.CanEject = value;
			}
		}

		/// <summary>
		/// Bool at DispId 32, hidden from the grid and forwarded both ways.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(32)]
		public virtual bool CanPlay
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CanPlay", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.CanPlay;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CanPlay", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.CanPlay = value;
			}
		}

		/// <summary>
		/// Bool at DispId 33, hidden from the grid and forwarded both ways.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(33)]
		public virtual bool CanRecord
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CanRecord", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.CanRecord;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CanRecord", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.CanRecord = value;
			}
		}

		/// <summary>
		/// Bool at DispId 34. The attribute order differs from its neighbours, but attribute order
		/// has no effect.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(34)]
		[Browsable(false)]
		public virtual bool CanStep
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CanStep", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.CanStep;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CanStep", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.CanStep = value;
			}
		}

		/// <summary>
		/// Plain int at DispId 35 rather than an enum, so callers see raw numbers.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(35)]
		[Browsable(false)]
		public virtual int Mode
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Mode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Mode;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Mode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Mode = value;
			}
		}

		/// <summary>
		/// Int at DispId 36, forwarded with no adjustment.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		[DispId(36)]
		public virtual int Length
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Length", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Length;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Length", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Length = value;
			}
		}

		/// <summary>
		/// Int at DispId 37. Reads go straight to the COM object, so the value is current at each
		/// call and never taken from a local copy.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(37)]
		[Browsable(false)]
		public virtual int Position
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Position", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Position;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Position", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Position = value;
			}
		}

		/// <summary>
		/// Int at DispId 38, forwarded both ways.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(38)]
		public virtual int Start
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Start", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Start;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Start", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Start = value;
			}
		}

		/// <summary>
		/// Int at DispId 39 rather than an enum. Any integer is accepted here and passed on.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		[DispId(39)]
		public virtual int TimeFormat
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TimeFormat", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TimeFormat;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TimeFormat", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TimeFormat = value;
			}
		}

		/// <summary>
		/// Bool at DispId 40. It is left visible in the property grid while still hidden from
		/// serialization.
		/// </summary>
		[DispId(40)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool Silent
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Silent", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Silent;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Silent", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Silent = value;
			}
		}

		/// <summary>
		/// Int at DispId 41. It is a different member from Tracks at DispId 42 despite the
		/// one-letter difference in name.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(41)]
		public virtual int Track
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Track", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Track;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Track", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Track = value;
			}
		}

		/// <summary>
		/// Int at DispId 42, forwarded both ways with the standard guard.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		[DispId(42)]
		public virtual int Tracks
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Tracks", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Tracks;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Tracks", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Tracks = value;
			}
		}

		/// <summary>
		/// Int at DispId 43, hidden from the grid.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(43)]
		[Browsable(false)]
		public virtual int TrackLength
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TrackLength", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TrackLength;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TrackLength", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TrackLength = value;
			}
		}

		/// <summary>
		/// Int at DispId 44, hidden from the grid.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(44)]
		[Browsable(false)]
		public virtual int TrackPosition
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TrackPosition", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TrackPosition;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TrackPosition", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TrackPosition = value;
			}
		}

		/// <summary>
		/// 16-bit short, so callers holding an int must cast. Example: (short)40000 wraps to -25536
		/// in an unchecked context, and that negative value is what gets forwarded.
		/// </summary>
		[DispId(45)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual short UpdateInterval
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UpdateInterval", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.UpdateInterval;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UpdateInterval", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.UpdateInterval = value;

			}
		}

		/// <summary>
		/// Bool at DispId 46, hidden from the grid.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(46)]
		public virtual bool UsesWindows
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UsesWindows", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.UsesWindows;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UsesWindows", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.UsesWindows = value;
			}
		}

		/// <summary>
		/// Int at DispId 47, visible in the property grid.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(47)]
		public virtual int Frames
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Frames", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Frames;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Frames", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Frames = value;
			}
		}

		/// <summary>
		/// Enum-typed like Orientation. An out-of-range cast value is forwarded without a check.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(48)]
		public virtual MCI.RecordModeConstants RecordMode
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RecordMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.RecordMode;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RecordMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.RecordMode = value;
			}
		}

		/// <summary>
		/// Window handle carried as a 32-bit int and forwarded without conversion to IntPtr.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(49)]
		public virtual int hWndDisplay
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("hWndDisplay", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.hWndDisplay;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("hWndDisplay", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.hWndDisplay = value;
			}
		}

		/// <summary>
		/// Short at DispId 50. The same cast rules apply as for UpdateInterval.
		/// </summary>
		[Browsable(false)]
		[DispId(50)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual short NotifyValue
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NotifyValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.NotifyValue;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NotifyValue", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.NotifyValue = value;
			}
		}

		/// <summary>
		/// String at DispId 51, forwarded unchanged.
		/// </summary>
		[Browsable(false)]
		[DispId(51)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string NotifyMessage
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NotifyMessage", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.NotifyMessage;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NotifyMessage", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.NotifyMessage = value;
			}
		}

		/// <summary>
		/// The wrapper is named CtlEnabled, but it reads and writes the COM member Enabled. Its
		/// exception label uses the wrapper's name, CtlEnabled.
		/// </summary>
		[DispId(52)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual bool CtlEnabled
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Enabled;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlEnabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Enabled = value;
			}
		}

		/// <summary>
		/// DispId -504 lies in the negative range COM reserves for standard properties.
		/// Bindable(true) offers this enum-typed member for data binding in the designer.
		/// </summary>
		[Bindable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(-504)]
		public virtual MCI.BorderStyleConstants BorderStyle
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BorderStyle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.BorderStyle;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("BorderStyle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.BorderStyle = value;
			}
		}

		/// <summary>
		/// Short at DispId 53. It is writable here like the others, with the value passed to the
		/// COM object unchanged.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(53)]
		public virtual short Error
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Error", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Error;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Error", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Error = value;
			}
		}

		/// <summary>
		/// Short at DispId 54, hidden from the grid. The 16-bit range applies to any value written.
		/// </summary>
		[DispId(54)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public virtual short DeviceID
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeviceID", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.DeviceID;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DeviceID", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.DeviceID = value;
			}
		}

		/// <summary>
		/// Declared late in this class but given DispId 1, the lowest positive id used here. It is
		/// an enum passed through unchecked.
		/// </summary>
		[DispId(1)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual MCI.MousePointerConstants MousePointer
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MousePointer", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.MousePointer;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MousePointer", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.MousePointer = value;
			}
		}

		/// <summary>
		/// The COM side uses an IPictureDisp and this side uses a managed Image. Each accessor
		/// converts with an AxHost helper so callers never handle the COM picture type.
		/// </summary>
		[DispId(55)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[ComAliasName("stdole.IPictureDisp")]
		public virtual System.Drawing.Image MouseIcon
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MouseIcon", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				// Converts the picture returned by the COM object into a managed Image.
				return (System.Drawing.Image)System.Windows.Forms.AxHost.GetPictureFromIPicture(this.ocx.MouseIcon);
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MouseIcon", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				// Converts the Image to an IPictureDisp before assigning, because the COM member
				// takes only that interface type.
				this.ocx.MouseIcon = (stdole.IPictureDisp)System.Windows.Forms.AxHost.GetIPictureFromPicture(value);
			}
		}

		/// <summary>
		/// DispId -515 is another reserved standard id. ComAliasName records the COM type as a
		/// 32-bit integer, matching the int used for the handle.
		/// </summary>
		[DispId(-515)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[ComAliasName("System.Int32")]
		public virtual int hWnd
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("hWnd", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.hWnd;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("hWnd", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.hWnd = value;
			}
		}

		/// <summary>
		/// DispId 0 is the COM default member, reached when a client uses the object without naming
		/// a member. This matches the DefaultProperty attribute on the class.
		/// </summary>
		[Browsable(false)]
		[DispId(0)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string _Command
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("_Command", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx._Command;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("_Command", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx._Command = value;
			}
		}

		/// <summary>
		/// DispId 1551 with an enum type, forwarded both ways and not checked against the named
		/// members.
		/// </summary>
		[DispId(1551)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual MCI.OLEDropConstants OLEDropMode
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OLEDropMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.OLEDropMode;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OLEDropMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.OLEDropMode = value;
			}
		}

		/// <summary>
		/// Also the target of the delegate registered in the constructor. It throws with kind
		/// MethodInvoke when ocx is null.
		/// </summary>
		public virtual void AboutBox()
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AboutBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AboutBox();
		}

		/// <summary>
		/// Declared virtual without override, so it hides Control.Refresh. A call made through a
		/// Control-typed reference runs the inherited method and does not reach the COM object.
		/// </summary>
		public virtual void Refresh()
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Refresh", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.Refresh();
		}

		/// <summary>
		/// Forwards to the COM object's OLEDrag with the usual MethodInvoke guard. Any drag events
		/// that follow arrive through the OLE events above.
		/// </summary>
		public virtual void OLEDrag()
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OLEDrag", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.OLEDrag();
		}

		/// <summary>
		/// AxHost calls this to hook up COM events. It reads ocx, so it depends on AttachInterfaces
		/// having set it first. If any step throws, the exception is caught and ignored, cookie
		/// keeps its earlier value and none of the public events fire.
		/// </summary>
		override protected void CreateSink()
		{
			try 
			{
				// Created before the cookie because the cookie constructor needs it as the sink.
				this.eventMulticaster = new AxMMControlEventMulticaster(this);
				// Attaches the sink to the DmciEvents connection point of the COM object. The
				// returned cookie is what DetachSink later disconnects.
				this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(MCI.DmciEvents));
			}
			catch (Exception)
			{
			}
		}

		/// <summary>
		/// AxHost calls this to tear down events. When cookie is null because CreateSink failed,
		/// Disconnect throws and the catch absorbs it, so detaching does nothing in that case.
		/// </summary>
		override protected void DetachSink()
		{
			try 
			{
				// The field is not cleared afterwards. A later CreateSink replaces it only if that
				// call succeeds.
				this.cookie.Disconnect();
			}
			catch (Exception)
			{
			}
		}

		/// <summary>
		/// AxHost calls this after creating the COM object. GetOcx returns the object untyped and
		/// the cast yields the Imci interface. If the object lacks that interface the cast throws,
		/// the catch leaves ocx null, and each guarded member then throws
		/// InvalidActiveXStateException.
		/// </summary>
		override protected void AttachInterfaces() 
		{
			try 
			{
				this.ocx =  (MCI.Imci) this.GetOcx();
			}
			catch (Exception)
			{
			}
		}

		/// <summary>
		/// Internal so that code in this assembly can fire Done. The null test skips the call when
		/// nobody is subscribed, since invoking a null delegate would throw NullReferenceException.
		/// The sender is whatever the caller passes, not necessarily this control.
		/// </summary>
		internal void RaiseOnDone(object sender, DmciEvents_DoneEvent e)
		{
			if (Done != null)
			{
				Done(sender, e);
			}
		}

		/// <summary>
		/// Each click raiser below follows the Done pattern with its own argument type. The methods
		/// appear in the same order as the event declarations.
		/// </summary>
		internal void RaiseOnBackClick(object sender, DmciEvents_BackClickEvent e)
		{
			if (BackClick != null)
			{
				BackClick(sender, e);
			}
		}

		internal void RaiseOnPrevClick(object sender, DmciEvents_PrevClickEvent e)
		{
			if (PrevClick != null)
			{
				PrevClick(sender, e);
			}
		}

		internal void RaiseOnNextClick(object sender, DmciEvents_NextClickEvent e)
		{
			if (NextClick != null)
			{
				NextClick(sender, e);
			}
		}

		internal void RaiseOnPlayClick(object sender, DmciEvents_PlayClickEvent e)
		{
			if (PlayClick != null)
			{
				PlayClick(sender, e);
			}
		}

		internal void RaiseOnPauseClick(object sender, DmciEvents_PauseClickEvent e)
		{
			if (PauseClick != null)
			{
				PauseClick(sender, e);
			}
		}

		internal void RaiseOnStepClick(object sender, DmciEvents_StepClickEvent e)
		{
			if (StepClick != null)
			{
				StepClick(sender, e);
			}
		}

		internal void RaiseOnStopClick(object sender, DmciEvents_StopClickEvent e)
		{
			if (StopClick != null)
			{
				StopClick(sender, e);
			}
		}

		internal void RaiseOnRecordClick(object sender, DmciEvents_RecordClickEvent e)
		{
			if (RecordClick != null)
			{
				RecordClick(sender, e);
			}
		}

		/// <summary>
		/// Last of the click raisers. Focus raisers follow.
		/// </summary>
		internal void RaiseOnEjectClick(object sender, DmciEvents_EjectClickEvent e)
		{
			if (EjectClick != null)
			{
				EjectClick(sender, e);
			}
		}

		/// <summary>
		/// Focus raisers take plain EventArgs supplied by the caller, so the object may be
		/// EventArgs.Empty or any subclass.
		/// </summary>
		internal void RaiseOnPrevGotFocus(object sender, System.EventArgs e)
		{
			if (PrevGotFocus != null)
			{
				PrevGotFocus(sender, e);
			}
		}

		internal void RaiseOnPrevLostFocus(object sender, System.EventArgs e)
		{
			if (PrevLostFocus != null)
			{
				PrevLostFocus(sender, e);
			}
		}

		internal void RaiseOnNextGotFocus(object sender, System.EventArgs e)
		{
			if (NextGotFocus != null)
			{
				NextGotFocus(sender, e);
			}
		}

		internal void RaiseOnNextLostFocus(object sender, System.EventArgs e)
		{
			if (NextLostFocus != null)
			{
				NextLostFocus(sender, e);
			}
		}

		internal void RaiseOnPlayGotFocus(object sender, System.EventArgs e)
		{
			if (PlayGotFocus != null)
			{
				PlayGotFocus(sender, e);
			}
		}

		internal void RaiseOnPlayLostFocus(object sender, System.EventArgs e)
		{
			if (PlayLostFocus != null)
			{
				PlayLostFocus(sender, e);
			}
		}

		internal void RaiseOnPauseGotFocus(object sender, System.EventArgs e)
		{
			if (PauseGotFocus != null)
			{
				PauseGotFocus(sender, e);
			}
		}

		internal void RaiseOnPauseLostFocus(object sender, System.EventArgs e)
		{
			if (PauseLostFocus != null)
			{
				PauseLostFocus(sender, e);
			}
		}

		internal void RaiseOnBackGotFocus(object sender, System.EventArgs e)
		{
			if (BackGotFocus != null)
			{
				BackGotFocus(sender, e);
			}
		}

		internal void RaiseOnBackLostFocus(object sender, System.EventArgs e)
		{
			if (BackLostFocus != null)
			{
				BackLostFocus(sender, e);
			}
		}

		internal void RaiseOnStepGotFocus(object sender, System.EventArgs e)
		{
			if (StepGotFocus != null)
			{
				StepGotFocus(sender, e);
			}
		}

		internal void RaiseOnStepLostFocus(object sender, System.EventArgs e)
		{
			if (StepLostFocus != null)
			{
				StepLostFocus(sender, e);
			}
		}

		/// <summary>
		/// Kept in the same lost-then-got order as the Stop event declarations.
		/// </summary>
		internal void RaiseOnStopLostFocus(object sender, System.EventArgs e)
		{
			if (StopLostFocus != null)
			{
				StopLostFocus(sender, e);
			}
		}

		internal void RaiseOnStopGotFocus(object sender, System.EventArgs e)
		{
			if (StopGotFocus != null)
			{
				StopGotFocus(sender, e);
			}
		}

		internal void RaiseOnRecordGotFocus(object sender, System.EventArgs e)
		{
			if (RecordGotFocus != null)
			{
				RecordGotFocus(sender, e);
			}
		}

		internal void RaiseOnRecordLostFocus(object sender, System.EventArgs e)
		{
			if (RecordLostFocus != null)
			{
				RecordLostFocus(sender, e);
			}
		}

		internal void RaiseOnEjectGotFocus(object sender, System.EventArgs e)
		{
			if (EjectGotFocus != null)
			{
				EjectGotFocus(sender, e);
			}
		}

		internal void RaiseOnEjectLostFocus(object sender, System.EventArgs e)
		{
			if (EjectLostFocus != null)
			{
				EjectLostFocus(sender, e);
			}
		}

		/// <summary>
		/// Raises StatusUpdate with the caller's EventArgs, using the same null test as the others.
		/// </summary>
		internal void RaiseOnStatusUpdate(object sender, System.EventArgs e)
		{
			if (StatusUpdate != null)
			{
				StatusUpdate(sender, e);
			}
		}

		/// <summary>
		/// Completion raisers pass their typed argument objects through unchanged, so any fields a
		/// handler sets are visible to the code that raised the event.
		/// </summary>
		internal void RaiseOnNextCompleted(object sender, DmciEvents_NextCompletedEvent e)
		{
			if (NextCompleted != null)
			{
				NextCompleted(sender, e);
			}
		}

		internal void RaiseOnPlayCompleted(object sender, DmciEvents_PlayCompletedEvent e)
		{
			if (PlayCompleted != null)
			{
				PlayCompleted(sender, e);
			}
		}

		internal void RaiseOnPauseCompleted(object sender, DmciEvents_PauseCompletedEvent e)
		{
			if (PauseCompleted != null)
			{
				PauseCompleted(sender, e);
			}
		}

		internal void RaiseOnBackCompleted(object sender, DmciEvents_BackCompletedEvent e)
		{
			if (BackCompleted != null)
			{
				BackCompleted(sender, e);
			}
		}

		internal void RaiseOnStepCompleted(object sender, DmciEvents_StepCompletedEvent e)
		{
			if (StepCompleted != null)
			{
				StepCompleted(sender, e);
			}
		}

		internal void RaiseOnStopCompleted(object sender, DmciEvents_StopCompletedEvent e)
		{
			if (StopCompleted != null)
			{
				StopCompleted(sender, e);
			}
		}

		internal void RaiseOnRecordCompleted(object sender, DmciEvents_RecordCompletedEvent e)
		{
			if (RecordCompleted != null)
			{
				RecordCompleted(sender, e);
			}
		}

		internal void RaiseOnEjectCompleted(object sender, DmciEvents_EjectCompletedEvent e)
		{
			if (EjectCompleted != null)
			{
				EjectCompleted(sender, e);
			}
		}

		/// <summary>
		/// Last of the completion raisers. The OLE raisers follow.
		/// </summary>
		internal void RaiseOnPrevCompleted(object sender, DmciEvents_PrevCompletedEvent e)
		{
			if (PrevCompleted != null)
			{
				PrevCompleted(sender, e);
			}
		}

		/// <summary>
		/// OLE raisers pass their argument objects unchanged. A handler that changes fields on them
		/// affects only the object the raising code holds, and this class reads none of them.
		/// </summary>
		internal void RaiseOnOLEStartDrag(object sender, DmciEvents_OLEStartDragEvent e)
		{
			if (OLEStartDrag != null)
			{
				OLEStartDrag(sender, e);
			}
		}

		internal void RaiseOnOLEGiveFeedback(object sender, DmciEvents_OLEGiveFeedbackEvent e)
		{
			if (OLEGiveFeedback != null)
			{
				OLEGiveFeedback(sender, e);
			}
		}

		internal void RaiseOnOLESetData(object sender, DmciEvents_OLESetDataEvent e)
		{
			if (OLESetData != null)
			{
				OLESetData(sender, e);
			}
		}

		internal void RaiseOnOLECompleteDrag(object sender, DmciEvents_OLECompleteDragEvent e)
		{
			if (OLECompleteDrag != null)
			{
				OLECompleteDrag(sender, e);
			}
		}

		internal void RaiseOnOLEDragOver(object sender, DmciEvents_OLEDragOverEvent e)
		{
			if (OLEDragOver != null)
			{
				OLEDragOver(sender, e);
			}
		}

		/// <summary>
		/// Last raiser. Like the rest, it does nothing when no handler is attached.
		/// </summary>
		internal void RaiseOnOLEDragDrop(object sender, DmciEvents_OLEDragDropEvent e)
		{
			if (OLEDragDrop != null)
			{
				OLEDragDrop(sender, e);
			}
		}

	}
}
