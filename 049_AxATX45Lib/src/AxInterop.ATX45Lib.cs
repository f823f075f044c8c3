/*
 * Exposes an ActiveX control as a Windows Forms AxHost, forwarding each property read and write to
 * the control's interface held in the ocx field. Every property accessor checks ocx first and
 * throws InvalidActiveXStateException when it is null, so the control must be in place before any
 * property is touched. A few properties convert values on the way: colours travel as OLE colour
 * numbers and pictures as COM picture objects. Each event keeps its subscribers in a delegate
 * field and updates that field with a lock-free compare-and-swap loop. The warning about missing
 * XML documentation on public members is switched off here and restored at the end.
 */
#pragma warning disable 1591

namespace AxATX45Lib {
    
    
    public partial class AxATX45 : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// DispId 119 binds this property to dispatch member 119 of the control, so the ID and not
        /// the C# name decides what is called. Hidden keeps the Windows Forms designer from writing
        /// the value into the form's generated setup code, so it is only ever set at run time.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(119)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short TableStatus {
            get {
                // While ocx is null there is nothing to forward to, so the getter throws instead
                // of letting a NullReferenceException escape; the exception carries the property
                // name and PropertyGet so the failing access can be identified.
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TableStatus", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The short goes back to the caller as the control reports it; this wrapper
                // applies no range check or mapping, so negative values pass through unchanged.
                return this.ocx.TableStatus;
            }
            set {
                // Same guard as the getter, but tagged PropertySet so a failed write can be told
                // apart from a failed read of the same property.
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TableStatus", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The value is written straight to the control; any rejection of an out-of-range
                // short comes from the control itself, surfacing as an exception from the COM
                // call.
                this.ocx.TableStatus = value;
            }
        }
        
        /// <summary>
        /// Dispatch IDs in this class are not in member order (119, 120, then 6, 7, 8); reordering
        /// members is harmless, but changing an ID rebinds the property to a different member of
        /// the control.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(120)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool ExtendIt {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ExtendIt", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // A bool round-trips directly because the control's interface property is already
                // typed bool; the interop layer handles the COM boolean form.
                return this.ocx.ExtendIt;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ExtendIt", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ExtendIt = value;
            }
        }
        
        /// <summary>
        /// Hidden from designer serialization like the others, so a value chosen for ShowPages must
        /// be set in code after the control exists.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(6)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short ShowPages {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowPages", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ShowPages;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowPages", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Any short is forwarded unchanged; this wrapper gives no meaning to particular
                // values, so their effect depends solely on the control.
                this.ocx.ShowPages = value;
            }
        }
        
        /// <summary>
        /// ComAliasName records that the control stores this value as an unsigned 32-bit OLE
        /// colour, while the .NET side sees a System.Drawing.Color; the accessors convert between
        /// the two.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(121)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.UInt32")]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.Drawing.Color FontBackColor {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FontBackColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The OLE colour is turned into a Color by AxHost's helper; for example
                // 0x000000FF, with red in the lowest byte, comes back as a Color with R=255, G=0,
                // B=0.
                return ((System.Drawing.Color)(System.Windows.Forms.AxHost.GetColorFromOleColor(this.ocx.FontBackColor)));
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FontBackColor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The reverse conversion packs the Color into an OLE colour; a pure green
                // Color(0,255,0) becomes 0x0000FF00, and any alpha value is not carried because an
                // OLE colour has no alpha channel.
                this.ocx.FontBackColor = System.Windows.Forms.AxHost.GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// The four page margins (dispatch IDs 7, 8, 285 and 286) are separate int properties, so
        /// each must be set on its own; how they relate to PaperWidth and PaperHeight is left to
        /// the control.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(7)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int PageMarginLeft {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PageMarginLeft", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The int is returned as is; no unit conversion happens here, so callers receive
                // whatever unit the control uses.
                return this.ocx.PageMarginLeft;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PageMarginLeft", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PageMarginLeft = value;
            }
        }
        
        /// <summary>
        /// Same int pass-through as PageMarginLeft, with its own dispatch ID 8.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(8)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int PageMarginTop {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PageMarginTop", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PageMarginTop;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PageMarginTop", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Written without validation, so a margin larger than the paper size is forwarded
                // and handled by the control.
                this.ocx.PageMarginTop = value;
            }
        }
        
        /// <summary>
        /// The font name is handed over as a plain string; the wrapper neither trims nor checks it
        /// against installed fonts.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(9)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string DefFontName {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DefFontName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DefFontName;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DefFontName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Any string the caller supplies reaches the control unchanged.
                this.ocx.DefFontName = value;
            }
        }
        
        /// <summary>
        /// Declared as a short, so sizes outside -32768 to 32767 cannot even be expressed before
        /// reaching the control.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(10)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short DefFontSize {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DefFontSize", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DefFontSize;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DefFontSize", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DefFontSize = value;
            }
        }
        
        /// <summary>
        /// ComAliasName marks the COM type as stdole.StdPicture; .NET code works with
        /// System.Drawing.Image and the accessors translate between the two picture forms.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(122)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.StdPicture")]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.Drawing.Image UserCursor {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UserCursor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // AxHost's helper wraps the COM picture returned by the control as an Image, so
                // callers never handle the COM object directly.
                return ((System.Drawing.Image)(System.Windows.Forms.AxHost.GetPictureFromIPicture(this.ocx.UserCursor)));
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UserCursor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The Image is first turned into a COM picture by AxHost's helper and then cast to
                // stdole.StdPicture, because the control's interface declares the property with
                // that COM class type.
                this.ocx.UserCursor = ((stdole.StdPicture)(System.Windows.Forms.AxHost.GetIPictureFromPicture(value)));
            }
        }
        
        /// <summary>
        /// Follows the UserCursor pattern exactly, only under dispatch ID 123, so both picture
        /// properties convert in the same two steps.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(123)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("stdole.StdPicture")]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual System.Drawing.Image UserHCursor {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UserHCursor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return ((System.Drawing.Image)(System.Windows.Forms.AxHost.GetPictureFromIPicture(this.ocx.UserHCursor)));
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UserHCursor", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The cast to stdole.StdPicture is required here too; without it the assignment
                // would not match the interface's property type.
                this.ocx.UserHCursor = ((stdole.StdPicture)(System.Windows.Forms.AxHost.GetIPictureFromPicture(value)));
            }
        }
        
        /// <summary>
        /// Despite its name this is a bool on the interface, and it is forwarded without any date
        /// handling in the wrapper.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(124)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool DemoExpirationDate {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DemoExpirationDate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DemoExpirationDate;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DemoExpirationDate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The bool is written directly; the wrapper keeps no copy, so reading it back
                // always asks the control again.
                this.ocx.DemoExpirationDate = value;
            }
        }
        
        /// <summary>
        /// A plain bool pass-through under dispatch ID 125; like every property here it holds no
        /// state in the wrapper itself.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(125)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool LcPresent {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LcPresent", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LcPresent;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LcPresent", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LcPresent = value;
            }
        }
        
        /// <summary>
        /// Another bool forwarded unchanged, under dispatch ID 126.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(126)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool HTMLLicExist {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HTMLLicExist", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HTMLLicExist;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HTMLLicExist", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HTMLLicExist = value;
            }
        }
        
        /// <summary>
        /// Bool pass-through under dispatch ID 127; since designer serialization is hidden, it is
        /// not written into the form's generated setup code.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(127)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool FlagDesignTime {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FlagDesignTime", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FlagDesignTime;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FlagDesignTime", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FlagDesignTime = value;
            }
        }
        
        /// <summary>
        /// String property forwarded as is; the wrapper performs no HTML parsing or encoding of the
        /// text in either direction.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(128)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string HTMLCode {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HTMLCode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HTMLCode;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HTMLCode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // The whole string is handed to the control in one assignment; there is no
                // chunking or length limit in this wrapper.
                this.ocx.HTMLCode = value;
            }
        }
        
        /// <summary>
        /// String pass-through under dispatch ID 129, with the same null-ocx guard on both
        /// accessors.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(129)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string DataEntry {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DataEntry", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataEntry;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DataEntry", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DataEntry = value;
            }
        }
        
        /// <summary>
        /// Bool pass-through under dispatch ID 130; this is a property of the control and is
        /// separate from Windows Forms data binding on the host.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(130)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool DataBinding {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DataBinding", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataBinding;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DataBinding", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DataBinding = value;
            }
        }
        
        /// <summary>
        /// Short pass-through under dispatch ID 131; particular values carry no meaning in this
        /// wrapper.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(131)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short ShowGrid {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowGrid", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ShowGrid;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowGrid", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ShowGrid = value;
            }
        }
        
        /// <summary>
        /// Besides hiding it from designer serialization, Browsable(false) keeps this property out
        /// of the Properties window; ComAliasName records the COM type as a 32-bit signed integer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(132)]
        [System.Runtime.InteropServices.ComAliasNameAttribute("System.Int32")]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        [System.ComponentModel.Browsable(false)]
        public virtual int FormhWnd {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FormhWnd", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // The int is returned exactly as the control holds it, with no conversion to an
                // IntPtr or window object.
                return this.ocx.FormhWnd;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FormhWnd", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FormhWnd = value;
            }
        }
        
        /// <summary>
        /// Dispatch IDs jump from 132 to 275 here; the wrapper only needs the IDs to match the
        /// control's members, not to be contiguous.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(275)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short CharInLine {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CharInLine", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CharInLine;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CharInLine", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.CharInLine = value;
            }
        }
        
        /// <summary>
        /// The enumModifications type comes from the ATX45Lib interop library, so the value passes
        /// through without any cast or numeric mapping.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(278)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual ATX45Lib.enumModifications Modifications {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Modifications", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Modifications;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Modifications", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                // An enum value outside the declared members can still be cast in C# and would be
                // forwarded, since no Enum.IsDefined check is made here.
                this.ocx.Modifications = value;
            }
        }
        
        /// <summary>
        /// Short pass-through under dispatch ID 284; sign and scale are whatever the control
        /// expects.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(284)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short SpaceWidthAdjustment {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SpaceWidthAdjustment", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SpaceWidthAdjustment;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SpaceWidthAdjustment", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SpaceWidthAdjustment = value;
            }
        }
        
        /// <summary>
        /// Right margin, same int handling as the left and top margins but with dispatch ID 285.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(285)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int PageMarginRight {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PageMarginRight", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PageMarginRight;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PageMarginRight", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PageMarginRight = value;
            }
        }
        
        /// <summary>
        /// Bottom margin under dispatch ID 286, the last of the four margin properties.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(286)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int PageMarginBottom {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PageMarginBottom", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PageMarginBottom;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PageMarginBottom", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PageMarginBottom = value;
            }
        }
        
        /// <summary>
        /// Paper width is an int forwarded unchanged; changing it does not update the margin
        /// properties from this side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(287)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int PaperWidth {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PaperWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PaperWidth;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PaperWidth", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PaperWidth = value;
            }
        }
        
        /// <summary>
        /// Paper height under dispatch ID 288, handled exactly like PaperWidth.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(288)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual int PaperHeight {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PaperHeight", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PaperHeight;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PaperHeight", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PaperHeight = value;
            }
        }
        
        /// <summary>
        /// Bool pass-through under dispatch ID 289; what the control does with it is not visible in
        /// this wrapper.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(289)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool NotifyAllHTMLTags {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NotifyAllHTMLTags", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.NotifyAllHTMLTags;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("NotifyAllHTMLTags", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.NotifyAllHTMLTags = value;
            }
        }
        
        /// <summary>
        /// Bool pass-through under dispatch ID 290, guarded like every other property.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(290)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool DAISYCompatibleHTMLExport {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DAISYCompatibleHTMLExport", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DAISYCompatibleHTMLExport;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DAISYCompatibleHTMLExport", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DAISYCompatibleHTMLExport = value;
            }
        }
        
        /// <summary>
        /// Dispatch IDs go from 291 to 293 here, so nothing in this class binds to 292.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(291)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short FontUserMark1 {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FontUserMark1", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FontUserMark1;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FontUserMark1", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FontUserMark1 = value;
            }
        }
        
        /// <summary>
        /// Bool pass-through under dispatch ID 293, the last property before the event
        /// declarations.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(293)]
        [System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool KeepRTFBookmarks {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("KeepRTFBookmarks", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.KeepRTFBookmarks;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("KeepRTFBookmarks", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.KeepRTFBookmarks = value;
            }
        }
        
        /// <summary>
        /// Adding and removing handlers never take a lock. Each accessor reads the delegate field,
        /// builds a new combined or reduced delegate, and publishes it only if the field still
        /// holds the value it started from; otherwise it retries. Concurrent subscriptions
        /// therefore cannot overwrite each other.
        /// </summary>
        public event _DATX45Events_ATXChangeEventHandler ATXChange {
            add {
                // Reading the field once before the loop gives the first comparison value; later
                // passes reuse what CompareExchange returned, so the field is not read again
                // separately.
                _DATX45Events_ATXChangeEventHandler current = atxChangeHandler;
                _DATX45Events_ATXChangeEventHandler prev;
                do {
                    prev = current;
                    // Delegate.Combine with a null prev simply returns value, so the first
                    // subscriber needs no special case; adding the same handler twice puts it in
                    // the list twice.
                    _DATX45Events_ATXChangeEventHandler combined = ((_DATX45Events_ATXChangeEventHandler)(System.Delegate.Combine(prev, value)));
                    // CompareExchange writes combined only if atxChangeHandler still equals prev
                    // and returns the value it found. If another thread changed the field in
                    // between, that value differs from prev and the loop rebuilds from it.
                    current = System.Threading.Interlocked.CompareExchange(ref atxChangeHandler, combined, prev);
                }
                while ((current != prev));
            }
            remove {
                _DATX45Events_ATXChangeEventHandler current = atxChangeHandler;
                _DATX45Events_ATXChangeEventHandler prev;
                do {
                    prev = current;
                    // Delegate.Remove drops the last occurrence of value; if value was never
                    // added, the list comes back unchanged, and removing the only handler yields
                    // null.
                    _DATX45Events_ATXChangeEventHandler removed = ((_DATX45Events_ATXChangeEventHandler)(System.Delegate.Remove(prev, value)));
                    current = System.Threading.Interlocked.CompareExchange(ref atxChangeHandler, removed, prev);
                }
                while ((current != prev));
            }
        }
        
        /// <summary>
        /// Same lock-free add and remove as ATXChange, applied to the atxErrorHandler field.
        /// </summary>
        public event _DATX45Events_ATXErrorEventHandler ATXError {
            add {
                _DATX45Events_ATXErrorEventHandler current = atxErrorHandler;
                _DATX45Events_ATXErrorEventHandler prev;
                do {
                    prev = current;
                    _DATX45Events_ATXErrorEventHandler combined = ((_DATX45Events_ATXErrorEventHandler)(System.Delegate.Combine(prev, value)));
                    // If two threads subscribe at once, one CompareExchange succeeds and the other
                    // sees a changed field, so it combines again with the new list; neither
                    // handler is lost.
                    current = System.Threading.Interlocked.CompareExchange(ref atxErrorHandler, combined, prev);
                }
                while ((current != prev));
            }
            remove {
                _DATX45Events_ATXErrorEventHandler current = atxErrorHandler;
                _DATX45Events_ATXErrorEventHandler prev;
                do {
                    prev = current;
                    // A handler added twice stays subscribed after one removal, because each
                    // Remove takes away only one occurrence.
                    _DATX45Events_ATXErrorEventHandler removed = ((_DATX45Events_ATXErrorEventHandler)(System.Delegate.Remove(prev, value)));
                    current = System.Threading.Interlocked.CompareExchange(ref atxErrorHandler, removed, prev);
                }
                while ((current != prev));
            }
        }
        
        /// <summary>
        /// Uses the atxGetHandler field with the same compare-and-swap retry pattern as the other
        /// events.
        /// </summary>
        public event _DATX45Events_ATXGetEventHandler ATXGet {
            add {
                _DATX45Events_ATXGetEventHandler current = atxGetHandler;
                _DATX45Events_ATXGetEventHandler prev;
                do {
                    prev = current;
                    _DATX45Events_ATXGetEventHandler combined = ((_DATX45Events_ATXGetEventHandler)(System.Delegate.Combine(prev, value)));
                    // The loop ends only when the field held exactly prev at the moment of the
                    // swap, which guarantees combined was built from the current list.
                    current = System.Threading.Interlocked.CompareExchange(ref atxGetHandler, combined, prev);
                }
                while ((current != prev));
            }
            remove {
                _DATX45Events_ATXGetEventHandler current = atxGetHandler;
                _DATX45Events_ATXGetEventHandler prev;
                do {
                    prev = current;
                    _DATX45Events_ATXGetEventHandler removed = ((_DATX45Events_ATXGetEventHandler)(System.Delegate.Remove(prev, value)));
                    // Removing from an empty list is harmless: Remove on a null prev returns null,
                    // the swap stores null again, and the loop ends on the first pass.
                    current = System.Threading.Interlocked.CompareExchange(ref atxGetHandler, removed, prev);
                }
                while ((current != prev));
            }
        }
        
        /// <summary>
        /// Uses the atxPutHandler field; the add and remove logic matches ATXChange line for line.
        /// </summary>
        public event _DATX45Events_ATXPutEventHandler ATXPut {
            add {
                _DATX45Events_ATXPutEventHandler current = atxPutHandler;
                _DATX45Events_ATXPutEventHandler prev;
                do {
                    prev = current;
                    _DATX45Events_ATXPutEventHandler combined = ((_DATX45Events_ATXPutEventHandler)(System.Delegate.Combine(prev, value)));
                    // Since delegates are immutable, prev is never changed in place; each pass
                    // builds a fresh delegate, so code already holding the old list is not
                    // affected.
                    current = System.Threading.Interlocked.CompareExchange(ref atxPutHandler, combined, prev);
                }
                while ((current != prev));
            }
            remove {
                _DATX45Events_ATXPutEventHandler current = atxPutHandler;
                _DATX45Events_ATXPutEventHandler prev;
                do {
                    prev = current;
                    _DATX45Events_ATXPutEventHandler removed = ((_DATX45Events_ATXPutEventHandler)(System.Delegate.Remove(prev, value)));
                    // When the swap fails, current holds the newer list and becomes prev on the
                    // next pass, so the removal is retried against the latest subscribers.
                    current = System.Threading.Interlocked.CompareExchange(ref atxPutHandler, removed, prev);
                }
                while ((current != prev));
            }
        }
        
        /// <summary>
        /// Uses the atxVScrollClickHandler field with the same retrying compare-and-swap accessors.
        /// </summary>
        public event _DATX45Events_ATXVScrollClickEventHandler ATXVScrollClick {
            add {
                _DATX45Events_ATXVScrollClickEventHandler current = atxVScrollClickHandler;
                _DATX45Events_ATXVScrollClickEventHandler prev;
                do {
                    prev = current;
                    _DATX45Events_ATXVScrollClickEventHandler combined = ((_DATX45Events_ATXVScrollClickEventHandler)(System.Delegate.Combine(prev, value)));
                    // Each retry costs one Combine and one CompareExchange; under heavy contention
                    // the loop simply runs more times, and no thread ever blocks.
                    current = System.Threading.Interlocked.CompareExchange(ref atxVScrollClickHandler, combined, prev);
                }
                while ((current != prev));
            }
            remove {
                _DATX45Events_ATXVScrollClickEventHandler current = atxVScrollClickHandler;
                _DATX45Events_ATXVScrollClickEventHandler prev;
                do {
                    prev = current;
                    _DATX45Events_ATXVScrollClickEventHandler removed = ((_DATX45Events_ATXVScrollClickEventHandler)(System.Delegate.Remove(prev, value)));
                    current = System.Threading.Interlocked.CompareExchange(ref atxVScrollClickHandler, removed, prev);
                }
                while ((current != prev));
            }
        }
        
        /// <summary>
        /// Exposes a standard EventHandler through the clickEventHandler field, subscribed and
        /// unsubscribed with the same lock-free loop as the control-specific events.
        /// </summary>
        public event System.EventHandler ClickEvent {
            add {
                System.EventHandler current = clickEventHandler;
                System.EventHandler prev;
                do {
                    prev = current;
                    System.EventHandler combined = ((System.EventHandler)(System.Delegate.Combine(prev, value)));
                    // The cast after Combine is needed because Delegate.Combine returns the base
                    // Delegate type, while the field is typed System.EventHandler.
                    current = System.Threading.Interlocked.CompareExchange(ref clickEventHandler, combined, prev);
                }
                while ((current != prev));
            }
            remove {
                System.EventHandler current = clickEventHandler;
                System.EventHandler prev;
                do {
                    prev = current;
                    System.EventHandler removed = ((System.EventHandler)(System.Delegate.Remove(prev, value)));
                    // The cast after Remove is needed for the same reason; a null result is a
                    // valid value for the field and means there are no subscribers left.
                    current = System.Threading.Interlocked.CompareExchange(ref clickEventHandler, removed, prev);
                }
                while ((current != prev));
            }
        }
        
        /// <summary>
        /// DblClick uses the dblClickHandler field and follows the same pattern as ClickEvent, so
        /// its subscribers are kept separate from single-click subscribers.
        /// </summary>
        public event System.EventHandler DblClick {
            add {
                System.EventHandler current = dblClickHandler;
                System.EventHandler prev;
                do {
                    prev = current;
                    System.EventHandler combined = ((System.EventHandler)(System.Delegate.Combine(prev, value)));
                    // On success the field holds the new list, and CompareExchange returns prev,
                    // which ends the loop.
                    current = System.Threading.Interlocked.CompareExchange(ref dblClickHandler, combined, prev);
                }
                while ((current != prev));
            }
            remove {
                System.EventHandler current = dblClickHandler;
                System.EventHandler prev;
                do {
                    prev = current;
                    System.EventHandler removed = ((System.EventHandler)(System.Delegate.Remove(prev, value)));
                    // An unknown handler leaves the field as it was, so an unmatched remove
                    // finishes after one successful swap of the same value.
                    current = System.Threading.Interlocked.CompareExchange(ref dblClickHandler, removed, prev);
                }
                while ((current != prev));
            }
        }
    }
}
#pragma warning restore 1591
