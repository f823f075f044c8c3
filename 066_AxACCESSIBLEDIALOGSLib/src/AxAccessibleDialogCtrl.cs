/*
 * Wraps a native ActiveX control in a Windows Forms AxHost so .NET code can read and write its
 * properties and call its single method. The constructor hands the class id to AxHost, which
 * creates the native object and then calls AttachInterfaces; that stores the object's
 * IAccessibleDialogCtrl interface in ocx. Every property accessor and SetReadingVoice first checks
 * ocx and throws InvalidActiveXStateException while it is null, and otherwise forwards the call
 * unchanged. So no member can be used until AxHost has created the control and attached its
 * interface, and the wrapper caches nothing: every read asks the control for its current value.
 */
namespace AxACCESSIBLEDIALOGSLib {
    using System;
    using System.Runtime.InteropServices;
    using System.ComponentModel;
    using System.Windows.Forms;
    
    
    /// <summary>
    /// DesignTimeVisible lets designers show the control. ClsidAttribute records the class id that
    /// identifies the ActiveX class, and it must stay equal to the string passed to the base
    /// constructor below.
    /// </summary>
    [System.ComponentModel.DesignTimeVisible(true)]
    [System.Windows.Forms.AxHost.ClsidAttribute("{3156e218-4068-4a6d-a6ab-33cbfbc5ad3c}")]
    public class AxAccessibleDialogCtrl : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// Typed reference to the live native object. Only AttachInterfaces assigns it, and it
        /// stays null until that succeeds. The null check at the top of every member depends on
        /// this field being the one source of truth for whether the control is attached.
        /// </summary>
        private ACCESSIBLEDIALOGSLib.IAccessibleDialogCtrl ocx;
        
        /// <summary>
        /// Passes the class id, without braces, to AxHost, which uses it to create the native
        /// object. Nothing in this constructor assigns ocx, so the members below throw until
        /// creation and AttachInterfaces have both happened.
        /// </summary>
        public AxAccessibleDialogCtrl() : 
                base("3156e218-4068-4a6d-a6ab-33cbfbc5ad3c") {
        }
        
         /// <summary>
         /// DispId 1 binds this property to the control's dispatch member number 1.
         /// DesignerSerializationVisibility.Hidden stops the designer from writing the value into
         /// generated initialization code, so any value must be set in code at run time, after
         /// attachment. The same two attributes carry the same meaning on every property below.
         /// </summary>
         [DispId(1)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual short PreferredPointSize {
            // Example: reading this before attachment throws InvalidActiveXStateException naming
            // "PreferredPointSize" with kind PropertyGet. After attachment the short comes
            // straight from the control, with no conversion or caching.
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PreferredPointSize", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PreferredPointSize;
            }
            // The setter makes the same null check, reporting PropertySet as the kind, and then
            // passes value through without validating it. Any range rule is left to the control,
            // and an error the control raises reaches the caller because nothing here catches it.
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PreferredPointSize", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PreferredPointSize = value;
            }
        }
        
         /// <summary>
         /// This property and the other int-typed ones are forwarded as plain ints. The wrapper
         /// does not limit them to any set of values or treat them as booleans.
         /// </summary>
         [DispId(2)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual int EnableDialogEnlargement {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnableDialogEnlargement", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EnableDialogEnlargement;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnableDialogEnlargement", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EnableDialogEnlargement = value;
            }
        }
        
         [DispId(3)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual string Button {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Button", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Button;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Button", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Button = value;
            }
        }
        
         [DispId(4)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual string Edit {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Edit", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Edit;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Edit", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Edit = value;
            }
        }
        
         [DispId(5)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual string RadioButton {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RadioButton", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RadioButton;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RadioButton", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RadioButton = value;
            }
        }
        
         [DispId(6)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual string CheckBox {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CheckBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CheckBox;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CheckBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.CheckBox = value;
            }
        }
        
         [DispId(7)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual string ComboBox {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ComboBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ComboBox;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ComboBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ComboBox = value;
            }
        }
        
         /// <summary>
         /// Each DispId must equal the number the control assigns to that member. The numbers are
         /// not positional, so reordering or adding members must leave the existing values exactly
         /// as they are.
         /// </summary>
         [DispId(9)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual int EnableDialogReading {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnableDialogReading", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EnableDialogReading;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnableDialogReading", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EnableDialogReading = value;
            }
        }
        
         /// <summary>
         /// ReadKeys has only a getter and is typed object. The caller must cast or inspect
         /// whatever the control returns, and this wrapper gives no way to assign it.
         /// </summary>
         [DispId(10)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual object ReadKeys {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ReadKeys", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ReadKeys;
            }
        }
        
         /// <summary>
         /// DisallowEnlargement and EnableDialogEnlargement are separate dispatch members. The
         /// wrapper does not relate or reconcile their values; each write goes only to its own
         /// member on the control.
         /// </summary>
         [DispId(11)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual int DisallowEnlargement {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DisallowEnlargement", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DisallowEnlargement;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DisallowEnlargement", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DisallowEnlargement = value;
            }
        }
        
         /// <summary>
         /// As with the enlargement pair, DisallowReading and EnableDialogReading are forwarded
         /// independently, and any interplay between them is left to the control.
         /// </summary>
         [DispId(12)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual int DisallowReading {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DisallowReading", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DisallowReading;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DisallowReading", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DisallowReading = value;
            }
        }
        
         /// <summary>
         /// Browsable(false), together with Hidden, keeps this and the following ColorScheme
         /// properties out of the property grid as well as out of generated code.
         /// </summary>
         [DispId(13)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual ACCESSIBLEDIALOGSLib.ColorScheme EditColors {
            // Get-only. The returned ColorScheme is whatever object the control hands back, and
            // the wrapper keeps no reference to it, so each read fetches it again.
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EditColors", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EditColors;
            }
        }
        
         [DispId(14)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual ACCESSIBLEDIALOGSLib.ColorScheme DialogColors {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DialogColors", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DialogColors;
            }
        }
        
         [DispId(15)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual ACCESSIBLEDIALOGSLib.ColorScheme StaticColors {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("StaticColors", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.StaticColors;
            }
        }
        
         [DispId(16)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual ACCESSIBLEDIALOGSLib.ColorScheme ListBoxColors {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ListBoxColors", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ListBoxColors;
            }
        }
        
         [DispId(17)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual ACCESSIBLEDIALOGSLib.ColorScheme ScrollBarColors {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ScrollBarColors", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ScrollBarColors;
            }
        }
        
         [DispId(18)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual ACCESSIBLEDIALOGSLib.ColorScheme ButtonColors {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ButtonColors", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ButtonColors;
            }
        }
        
         /// <summary>
         /// Forwarded to the control as an int. Nothing here maps it to or from a Windows Forms
         /// Cursor.
         /// </summary>
         [DispId(19)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual int MousePointer {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MousePointer", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MousePointer;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MousePointer", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MousePointer = value;
            }
        }
        
         [DispId(20)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual string ListBox {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ListBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ListBox;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ListBox", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ListBox = value;
            }
        }
        
         [DispId(21)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual string ListView {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ListView", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ListView;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ListView", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ListView = value;
            }
        }
        
         /// <summary>
         /// Selected and Unselected are independent string members. Writing one has no effect on
         /// the other through this wrapper.
         /// </summary>
         [DispId(22)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual string Selected {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Selected", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Selected;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Selected", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Selected = value;
            }
        }
        
         [DispId(23)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual string Unselected {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Unselected", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Unselected;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Unselected", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Unselected = value;
            }
        }
        
         [DispId(24)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual int EchoEditCharacters {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EchoEditCharacters", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EchoEditCharacters;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EchoEditCharacters", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EchoEditCharacters = value;
            }
        }
        
         [DispId(25)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual string EmptyList {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EmptyList", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EmptyList;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EmptyList", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EmptyList = value;
            }
        }
        
         [DispId(26)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
            public virtual string UnknownControl {
            get {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UnknownControl", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.UnknownControl;
            }
            set {
                if ((this.ocx == null)) {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UnknownControl", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.UnknownControl = value;
            }
        }

        /// <summary>
        /// Uses MethodInvoke as the kind in the exception, unlike the property accessors. The voice
        /// argument is typed object, so any value, including null, is forwarded as is and is
        /// interpreted only by the control. The method returns nothing, and errors from the control
        /// propagate to the caller.
        /// </summary>
        public virtual void SetReadingVoice(
                        object voice) {
            if ((this.ocx == null)) {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetReadingVoice", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetReadingVoice(voice);
        }
        
        /// <summary>
        /// Overrides AxHost's hook, which AxHost calls after creating the ActiveX object. This is
        /// the only place ocx is set, so every member's availability depends on it.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                // If GetOcx fails, or the object does not implement IAccessibleDialogCtrl, the
                // cast throws and the empty catch swallows the exception, leaving ocx null. The
                // failure then shows up later, as InvalidActiveXStateException from whichever
                // member is used first.
                this.ocx = ((ACCESSIBLEDIALOGSLib.IAccessibleDialogCtrl)(this.GetOcx()));
            }
            catch (System.Exception e) {
            }
        }
    }
}
