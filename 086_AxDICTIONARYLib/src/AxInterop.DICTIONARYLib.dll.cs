/*
 * Wraps a COM ActiveX control as a Windows Forms control through AxHost, exposing six read-only
 * properties that each return a Dict from the control's IDictCtrl interface. AxHost calls
 * AttachInterfaces once the underlying control exists, which stores that interface in ocx. Every
 * getter reads through that field and throws InvalidActiveXStateException while it is still null.
 */
namespace AxDICTIONARYLib
{
    using System;
    using System.ComponentModel;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using DICTIONARYLib;

    /// <summary>
    /// Same CLSID as the string given to the base constructor, which AxHost uses to create the COM
    /// object.
    /// </summary>
    [ClsidAttribute("{40a695af-763f-4043-b6fc-5d8d45e06d9c}"), DesignTimeVisible(true)]
    public class AxDictCtrl : AxHost
    {
        /// <summary>
        /// Null until AttachInterfaces succeeds; all six getters depend on it.
        /// </summary>
        private IDictCtrl ocx;
        /// <summary>
        /// The base constructor takes the CLSID without braces.
        /// </summary>
        public AxDictCtrl() : base("40a695af-763f-4043-b6fc-5d8d45e06d9c")
        {
        }

        /// <summary>
        /// Hidden from the property grid and from designer serialization, so the designer neither
        /// shows nor saves this run-time COM value.
        /// </summary>
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(1)]
        public virtual Dict AHD
        {
            get
            {
                // Before the control is created this raises a typed exception naming the property
                // and the get kind, instead of a NullReferenceException.
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AHD", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // Forwards the call directly to the COM interface and returns its result
                // unchanged.
                return this.ocx.AHD;
            }
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(2)]
        public virtual Dict Roget
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Roget", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Roget;
            }
        }

        [Browsable(false), DispId(3), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual Dict Child
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Child", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Child;
            }
        }

        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(4)]
        public virtual Dict COD
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("COD", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.COD;
            }
        }

        [DispId(5), Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual Dict COT
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("COT", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.COT;
            }
        }

        [Browsable(false), DispId(6), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual Dict AHDCollegeWriters
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AHDCollegeWriters", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AHDCollegeWriters;
            }
        }

        /// <summary>
        /// AxHost invokes this after creating the underlying control.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                // If the cast to IDictCtrl throws, the empty catch swallows it and ocx stays null,
                // so every property getter keeps throwing InvalidActiveXStateException.
                this.ocx = (IDictCtrl) base.GetOcx();
            }
            catch (Exception)
            {
            }
        }
    }
}
