/*
 * Hosts the ActiveX control whose class id appears in the ClsidAttribute as a Windows Forms
 * control, so it can sit on a form and be driven from .NET code. The constructor passes that class
 * id to AxHost. Each property then forwards reads and writes to the typed interface held in ocx,
 * converting colors and pictures between their OLE and System.Drawing forms where the types
 * differ. Most properties throw InvalidActiveXStateException while ocx is null, so callers must
 * not touch them until ocx has been set. BackColor and Enabled instead fall back to the values
 * held by the base Control. The private delegate fields hold subscribers for the control's events,
 * one field per event.
 */
using System;
using Microsoft.Win32;
using System.Drawing;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Windows.Forms;
using System.Windows.Forms.Design;

namespace AxATX45Lib
{
    [AxHost.ClsidAttribute("{da78a7e6-c60a-11d4-a094-00104b2a8ccd}")]
    [DefaultEvent("ATXChange")]
    [DesignTimeVisible(true)]
    public partial class AxATX45 : AxHost
    {
        /// <summary>
        /// Typed interface of the hosted control and the only route the properties use to reach it.
        /// Every property tests it for null first: the ordinary properties throw, while BackColor
        /// and Enabled read from or write to base storage instead.
        /// </summary>
        private ATX45Lib._DATX45 ocx;
        private AxATX45EventMulticaster eventMulticaster;
        /// <summary>
        /// An AxHost.ConnectionPointCookie is the Windows Forms type that keeps an event sink
        /// attached to a COM connection point until it is disconnected; this field is where the
        /// wrapper holds one.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
 
		 #region Event delegates

#pragma warning disable 0067
		/// <summary>
		/// Subscribers for ATXChange. The class's DefaultEvent attribute names that event, so a
		/// Windows Forms designer generates a handler for ATXChange when the control is
		/// double-clicked on a form.
		/// </summary>
		private _DATX45Events_ATXChangeEventHandler atxChangeHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		/// <summary>
		/// Subscribers for ATXError, typed with the matching _DATX45Events delegate so handlers
		/// receive that event's own argument type.
		/// </summary>
		private _DATX45Events_ATXErrorEventHandler atxErrorHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		/// <summary>
		/// Subscribers for ATXGet, typed with its own _DATX45Events delegate rather than a shared
		/// one.
		/// </summary>
		private _DATX45Events_ATXGetEventHandler atxGetHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		/// <summary>
		/// Subscribers for ATXPut, typed with its own _DATX45Events delegate.
		/// </summary>
		private _DATX45Events_ATXPutEventHandler atxPutHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		/// <summary>
		/// Subscribers for ATXVScrollClick; the horizontal counterpart is atxHScrollClickHandler
		/// further down.
		/// </summary>
		private _DATX45Events_ATXVScrollClickEventHandler atxVScrollClickHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		/// <summary>
		/// Click uses the plain System.EventHandler, so its handlers get only sender and EventArgs,
		/// unlike the fields typed with a _DATX45Events delegate.
		/// </summary>
		private System.EventHandler clickEventHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		/// <summary>
		/// DblClick also uses plain System.EventHandler and carries no event-specific data.
		/// </summary>
		private System.EventHandler dblClickHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		/// <summary>
		/// Subscribers for DropFile; dropFileStartHandler below holds the DropFileStart
		/// subscribers, a separate event with its own delegate type.
		/// </summary>
		private _DATX45Events_DropFileEventHandler dropFileHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		private _DATX45Events_DropFileStartEventHandler dropFileStartHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		/// <summary>
		/// Subscribers for ExternOleAction, typed with its matching _DATX45Events delegate.
		/// </summary>
		private _DATX45Events_ExternOleActionEventHandler externOleActionEventHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		/// <summary>
		/// The three key fields (down, press, up) each use a delegate specific to this control
		/// rather than the Windows Forms KeyEventHandler types.
		/// </summary>
		private _DATX45Events_KeyDownEventHandler keyDownEventHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		private _DATX45Events_KeyPressEventHandler keyPressEventHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		private _DATX45Events_KeyUpEventHandler keyUpEventHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		/// <summary>
		/// The three mouse fields (down, move, up) likewise use delegates generated for this
		/// control, not the Windows Forms MouseEventHandler.
		/// </summary>
		private _DATX45Events_MouseDownEventHandler mouseDownEventHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		private _DATX45Events_MouseMoveEventHandler mouseMoveEventHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		private _DATX45Events_MouseUpEventHandler mouseUpEventHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		/// <summary>
		/// The three print fields cover PrintEndPage, PrintStartPage and PrintThisPage, each with
		/// its own delegate type.
		/// </summary>
		private _DATX45Events_PrintEndPageEventHandler printEndPageHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		private _DATX45Events_PrintStartPageEventHandler printStartPageHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		private _DATX45Events_PrintThisPageEventHandler printThisPageHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		/// <summary>
		/// Subscribers for ATXHScrollClick, the horizontal partner of atxVScrollClickHandler.
		/// </summary>
		private _DATX45Events_ATXHScrollClickEventHandler atxHScrollClickHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		/// <summary>
		/// Subscribers for TagProtectionFault, typed with its matching _DATX45Events delegate.
		/// </summary>
		private _DATX45Events_TagProtectionFaultEventHandler tagProtectionFaultHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		/// <summary>
		/// ATXHtmlEndParsing is the third event that uses plain System.EventHandler, so it passes
		/// no extra data.
		/// </summary>
		private System.EventHandler atxHtmlEndParsingHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		/// <summary>
		/// Subscribers for ATXHtmlTag; ATXRtfTag, ATXHtmlDeleteUnknownTag and HtmlTagFound below
		/// each have a separate field and delegate type.
		/// </summary>
		private _DATX45Events_ATXHtmlTagEventHandler atxHtmlTagHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		private _DATX45Events_ATXRtfTagEventHandler atxRtfTagHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		private _DATX45Events_ATXHtmlDeleteUnknownTagEventHandler atxHtmlDeleteUnknownTagHandler;
#pragma warning restore 0067


#pragma warning disable 0067
		private _DATX45Events_HtmlTagFoundEventHandler htmlTagFoundHandler;
#pragma warning restore 0067

		#endregion // Event delegates

        /// <summary>
        /// The class id is passed without braces, while the ClsidAttribute above carries the same
        /// id in braces; AxHost uses this string to create the ActiveX control.
        /// </summary>
        public AxATX45() : base("da78a7e6-c60a-11d4-a094-00104b2a8ccd")
        {
            // Registers AboutBox as the delegate AxHost calls when the control's about box is
            // requested.
            SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
        }


        #region Properties

        /// <summary>
        /// -501 is the standard OLE dispatch id for BackColor. Browsable keeps this override
        /// visible in the property grid, while the Hidden serialization setting keeps it out of
        /// designer-generated code.
        /// </summary>
        [Browsable(true), DispId(-501)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.ComAliasName("System.UInt32")]
        public override System.Drawing.Color BackColor
        {
            // Reads from the control only when ocx exists and PropsValid reports its properties
            // usable; in every other case the color stored on the base Control is returned.
            get
            {
                if ((ocx != null) && PropsValid())
                {
                    // The control reports the color as an OLE_COLOR packed in a UInt32, as the
                    // ComAliasName marks; GetColorFromOleColor turns that into a
                    // System.Drawing.Color.
                    return AxHost.GetColorFromOleColor(this.ocx.BackColor);
                }
                return base.BackColor;
            }
            set
            {
                // The base is set first and always, so the value is kept while ocx is null and is
                // what the getter returns in that state.
                base.BackColor = value;
                if (this.ocx != null)
                {
                    // GetOleColorFromColor packs the Color back into the OLE form the control
                    // expects; when ocx is null this step is skipped without error.
                    this.ocx.BackColor = AxHost.GetOleColorFromColor(value);
                }
            }
        }

        /// <summary>
        /// Each forwarded property carries its own dispatch id, rising one at a time from 11 here
        /// to 46 on FontFamily.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(11)]
        public virtual bool BackPictureRefresh
        {
            // Unlike BackColor, this getter does not call PropsValid; only a null ocx is tested.
            get
            {
                if ((ocx == null))
                {
                    // The exception names the property and marks the access as a get, so a failure
                    // before ocx is set points at the exact member and direction.
                    throw new AxHost.InvalidActiveXStateException("BackPictureRefresh", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.BackPictureRefresh;
#pragma warning restore 618
            }
            // Nothing is stored locally, so a write made while ocx is null is not kept for later;
            // it fails with the exception below.
            set
            {
                if ((ocx == null))
                {
                    // Same exception as the getter, but tagged PropertySet so the failing
                    // direction is clear.
                    throw new AxHost.InvalidActiveXStateException("BackPictureRefresh", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.BackPictureRefresh = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// Forwards an int to the control unchanged; the wrapper makes no range check, so any
        /// limits are enforced, if at all, by the control.
        /// </summary>
        [DispId(12)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int BackPictureX
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BackPictureX", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.BackPictureX;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BackPictureX", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.BackPictureX = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// Built like BackPictureX and also an int passed through with no checks in the wrapper.
        /// </summary>
        [DispId(13)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int BackPictureY
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BackPictureY", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.BackPictureY;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BackPictureY", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.BackPictureY = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// Typed with ATX45Lib.enumBackStyle, so callers normally pass enum members, though C#
        /// still lets any integer cast to the enum reach the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(14)]
        public virtual ATX45Lib.enumBackStyle BackStyle
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BackStyle", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.BackStyle;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BackStyle", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.BackStyle = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// Plain int pass-through; both directions throw while ocx is null.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(15)]
        public virtual int Border
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Border", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.Border;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Border", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.Border = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// Plain int pass-through; compare DPBottomIndent at dispatch id 22, a separate property
        /// with the same type.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(16)]
        public virtual int BottomIndent
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BottomIndent", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.BottomIndent;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("BottomIndent", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.BottomIndent = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// Declared short because the interface uses a 16-bit value; callers holding an int must
        /// narrow it, e.g. with a cast, before assigning.
        /// </summary>
        [DispId(17)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short CaretWidth
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CaretWidth", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.CaretWidth;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CaretWidth", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.CaretWidth = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// Typed with ATX45Lib.enumChangeEventMask; the value is handed to the control as given,
        /// with no masking or validation here.
        /// </summary>
        [DispId(18)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ATX45Lib.enumChangeEventMask ChangeEventMask
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ChangeEventMask", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.ChangeEventMask;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ChangeEventMask", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.ChangeEventMask = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// CurChar is short while CurPar below is int, each following the type the interface
        /// declares.
        /// </summary>
        [DispId(19)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short CurChar
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CurChar", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.CurChar;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CurChar", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.CurChar = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// An int, so it can hold values beyond the 16-bit range that CurChar is limited to.
        /// </summary>
        [DispId(20)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int CurPar
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CurPar", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.CurPar;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CurPar", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.CurPar = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// Plain int pass-through under dispatch id 21, first of the DP-prefixed properties that
        /// run through id 28.
        /// </summary>
        [DispId(21)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DPAdd
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DPAdd", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.DPAdd;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DPAdd", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.DPAdd = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// An int, matching BottomIndent's type, forwarded without conversion.
        /// </summary>
        [DispId(22)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DPBottomIndent
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DPBottomIndent", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.DPBottomIndent;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DPBottomIndent", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.DPBottomIndent = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// A short, like FirstLineIndent at id 42, while the neighbouring DPLeftIndent and
        /// DPRightIndent are int.
        /// </summary>
        [DispId(23)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short DPFirstLineIndent
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DPFirstLineIndent", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.DPFirstLineIndent;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DPFirstLineIndent", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.DPFirstLineIndent = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// An int forwarded as is; a value out of the control's range is not caught by the wrapper.
        /// </summary>
        [DispId(24)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DPLeftIndent
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DPLeftIndent", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.DPLeftIndent;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DPLeftIndent", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.DPLeftIndent = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// A 16-bit short, so an int value must be narrowed by the caller before assignment.
        /// </summary>
        [DispId(25)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short DPLineSpacing
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DPLineSpacing", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.DPLineSpacing;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DPLineSpacing", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.DPLineSpacing = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// An int, the same type as DPLeftIndent, forwarded without checks.
        /// </summary>
        [DispId(26)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DPRightIndent
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DPRightIndent", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.DPRightIndent;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DPRightIndent", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.DPRightIndent = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// Plain int pass-through; DPtoParP at id 28 follows the same pattern.
        /// </summary>
        [DispId(27)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DPtoParF
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DPtoParF", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.DPtoParF;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DPtoParF", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.DPtoParF = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// Last of the DP-prefixed ints; forwarded without conversion.
        /// </summary>
        [DispId(28)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DPtoParP
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DPtoParP", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.DPtoParP;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DPtoParP", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.DPtoParP = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// Typed with ATX45Lib.enumDataType and passed to the control unchanged.
        /// </summary>
        [DispId(29)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ATX45Lib.enumDataType DataType
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DataType", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.DataType;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DataType", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.DataType = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// A bool forwarded straight to the control; both accessors throw while ocx is null.
        /// </summary>
        [DispId(30)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool DirectScreenOut
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DirectScreenOut", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.DirectScreenOut;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DirectScreenOut", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.DirectScreenOut = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// Plain int pass-through with no range check in the wrapper.
        /// </summary>
        [DispId(31)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DocWidth
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DocWidth", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.DocWidth;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DocWidth", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.DocWidth = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// A short rather than an enum, so any 16-bit number reaches the control unchecked.
        /// </summary>
        [DispId(32)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short DropFileMode
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DropFileMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.DropFileMode;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DropFileMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.DropFileMode = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// -514 is the standard OLE dispatch id for Enabled. Like BackColor this overrides a
        /// Control property, so it uses the same fallback pattern instead of throwing.
        /// </summary>
        [Browsable(true), DispId(-514)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public override bool Enabled
        {
            get
            {
                // The control's value is used only when ocx exists and PropsValid agrees;
                // otherwise the base Control's flag is returned.
                if ((ocx != null) && PropsValid())
                {
                    return this.ocx.Enabled;
                }
                return base.Enabled;
            }
            set
            {
                // Setting the base first keeps Control's own enabled state current even while ocx
                // is null; the control is updated only when it exists.
                base.Enabled = value;
                if (this.ocx != null)
                {
                    this.ocx.Enabled = value;
                }
            }
        }

        /// <summary>
        /// A short, like DropFileMode, passed through without validation.
        /// </summary>
        [DispId(33)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short ExtDataType
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ExtDataType", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.ExtDataType;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ExtDataType", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.ExtDataType = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// Strings pass straight through to the control; the wrapper gives null or empty strings no
        /// special treatment.
        /// </summary>
        [DispId(34)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string ExtObjParam
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ExtObjParam", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.ExtObjParam;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ExtObjParam", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.ExtObjParam = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// The ComAliasName records that the interface member is a stdole.StdPicture, while .NET
        /// callers see a System.Drawing.Image.
        /// </summary>
        [DispId(35)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.ComAliasName("stdole.StdPicture")]
        public virtual System.Drawing.Image ExtObjPicture
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ExtObjPicture", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				// GetPictureFromIPicture converts the control's OLE picture into an Image, and the
				// result is cast to Image for the caller.
				return ((System.Drawing.Image)(AxHost.GetPictureFromIPicture(this.ocx.ExtObjPicture)));
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ExtObjPicture", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				// The reverse conversion: GetIPictureFromPicture turns the Image into an OLE
				// picture, which is cast to stdole.StdPicture as the interface requires.
				this.ocx.ExtObjPicture = ((stdole.StdPicture)(AxHost.GetIPictureFromPicture(value)));
#pragma warning restore 618
            }
        }

        /// <summary>
        /// A string forwarded unchanged in both directions.
        /// </summary>
        [DispId(36)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string ExtObjValue
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ExtObjValue", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.ExtObjValue;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ExtObjValue", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.ExtObjValue = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// A bool forwarded straight to the control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(37)]
        public virtual bool F2ON
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("F2ON", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.F2ON;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("F2ON", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.F2ON = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// A string forwarded unchanged; any length or content rules are left to the control.
        /// </summary>
        [DispId(38)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string FText
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FText", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.FText;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FText", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.FText = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// Declared short and forwarded as a number; FileSave at id 41 follows the same shape.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(39)]
        public virtual short FileLoad
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FileLoad", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.FileLoad;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FileLoad", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.FileLoad = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// A string passed straight through; the wrapper does not check the value.
        /// </summary>
        [DispId(40)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string FileName
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FileName", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.FileName;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FileName", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.FileName = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// A short forwarded unchanged, in the same form as FileLoad.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(41)]
        public virtual short FileSave
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FileSave", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.FileSave;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FileSave", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.FileSave = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// A short, as is DPFirstLineIndent at id 23; forwarded without conversion.
        /// </summary>
        [DispId(42)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short FirstLineIndent
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FirstLineIndent", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.FirstLineIndent;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FirstLineIndent", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.FirstLineIndent = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// Declared short rather than bool, as in the interface, so any 16-bit number is passed to
        /// the control as given.
        /// </summary>
        [DispId(43)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short FontBold
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FontBold", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.FontBold;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FontBold", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.FontBold = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// A short forwarded unchanged to the control.
        /// </summary>
        [DispId(44)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual short FontCharSet
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FontCharSet", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.FontCharSet;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FontCharSet", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.FontCharSet = value;
#pragma warning restore 618
            }
        }

        /// <summary>
        /// Converted like BackColor through the OLE color helpers, but with no base-class fallback:
        /// both accessors throw while ocx is null.
        /// </summary>
        [DispId(45)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [System.Runtime.InteropServices.ComAliasName("System.UInt32")]
        public virtual Color FontColor
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FontColor", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				// The UInt32 OLE_COLOR from the control becomes a System.Drawing.Color through
				// GetColorFromOleColor.
				return AxHost.GetColorFromOleColor(this.ocx.FontColor);
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FontColor", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				// GetOleColorFromColor packs the Color into the OLE form before it is handed to
				// the control.
				this.ocx.FontColor = AxHost.GetOleColorFromColor(value);
#pragma warning restore 618
            }
        }

        /// <summary>
        /// Typed with ATX45Lib.enumFontFamily and carrying dispatch id 46, the highest in this
        /// class.
        /// </summary>
        [DispId(46)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual ATX45Lib.enumFontFamily FontFamily
        {
            get
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FontFamily", AxHost.ActiveXInvokeKind.PropertyGet);
                }
#pragma warning disable 618
				return this.ocx.FontFamily;
#pragma warning restore 618
            }
            set
            {
                if ((ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FontFamily", AxHost.ActiveXInvokeKind.PropertySet);
                }
#pragma warning disable 618
				this.ocx.FontFamily = value;
#pragma warning restore 618
            }
        }
        #endregion
    }
}
