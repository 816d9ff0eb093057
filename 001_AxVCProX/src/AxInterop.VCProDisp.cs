/*
 * Hosts a second COM control as a Windows Forms control with the same forwarding scheme: AxHost
 * creates the object from the class id, AttachInterfaces casts it to IvcproDisplayBandsX and
 * stores it in ocx, and each property forwards to ocx after throwing InvalidActiveXStateException
 * if ocx is still null. It has no events, so no sink or connection cookie is made. The four color
 * properties convert between System.Drawing.Color and the uint OLE color the control stores; the
 * int and bool properties pass through unchanged.
 */
using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;
using System.Drawing;
using System.Drawing.Design;
using System.Runtime.InteropServices;
using System.Security;
using System.Security.Permissions;
using System.Windows.Forms;
using VCProX;


namespace AxVCProX {
    /// <summary>
    /// DesignTimeVisible lets the control be placed in the forms designer; the class id is the one
    /// the constructor hands to AxHost without braces.
    /// </summary>
    [DesignTimeVisible(true)]
    [ClsidAttribute("{06da0807-31ac-4fd9-bb01-a6e6f765e70b}")]
    public class AxvcproDisplayBandsX : System.Windows.Forms.AxHost {
        
        /// <summary>
        /// Typed reference to the hosted COM object, set only in AttachInterfaces; null until that
        /// cast succeeds, and every property tests it first.
        /// </summary>
        private IvcproDisplayBandsX ocx;

        public AxvcproDisplayBandsX() : 
                base("06da0807-31ac-4fd9-bb01-a6e6f765e70b") {
        }

        /// <summary>
        /// Each property has Hidden serialization, so the designer writes none of these values into
        /// form code and they must be set at run time once the control is attached.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(201)]
        public virtual bool Active {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("Active", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Active;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("Active", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Active = value;
            }
        }

        /// <summary>
        /// No range check is made here; zero or negative values reach the control as given, and the
        /// same holds for Channel, BandGap, BandWidth and Steps.
        /// </summary>
        [DispId(202)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int Interval {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("Interval", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Interval;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("Interval", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Interval = value;
            }
        }

        [DispId(203)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int Channel {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("Channel", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Channel;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("Channel", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Channel = value;
            }
        }

        [DispId(204)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int BandGap {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("BandGap", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BandGap;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("BandGap", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.BandGap = value;
            }
        }

        [DispId(205)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int BandWidth {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("BandWidth", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BandWidth;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("BandWidth", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.BandWidth = value;
            }
        }

        [DispId(206)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int Steps {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("Steps", ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Steps;
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("Steps", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Steps = value;
            }
        }

        /// <summary>
        /// ComAliasName records that the COM side holds this value as a uint, while the .NET side
        /// exposes a Color; the getter and setter convert between the two.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(207)]
        [ComAliasName("System.UInt32")]
        public virtual System.Drawing.Color BandColorLow {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("BandColorLow", ActiveXInvokeKind.PropertyGet);
                }
                // GetColorFromOleColor rebuilds a Color from the stored uint; a plain RGB value
                // comes back fully opaque, whatever alpha was set.
                return GetColorFromOleColor(this.ocx.BandColorLow);
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("BandColorLow", ActiveXInvokeKind.PropertySet);
                }
                // GetOleColorFromColor packs red into the low byte, then green, then blue, and
                // drops alpha: Color.FromArgb(255, 0, 128) becomes 0x008000FF. The result is then
                // cast to uint to match the COM property type.
                this.ocx.BandColorLow = ((uint)(GetOleColorFromColor(value)));
            }
        }

        [ComAliasName("System.UInt32")]
        [DispId(208)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual System.Drawing.Color BandColorMed {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("BandColorMed", ActiveXInvokeKind.PropertyGet);
                }
                return GetColorFromOleColor(this.ocx.BandColorMed);
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("BandColorMed", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.BandColorMed = ((uint)(GetOleColorFromColor(value)));
            }
        }

        [ComAliasName("System.UInt32")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(209)]
        public virtual System.Drawing.Color BandColorTop {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("BandColorTop", ActiveXInvokeKind.PropertyGet);
                }
                return GetColorFromOleColor(this.ocx.BandColorTop);
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("BandColorTop", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.BandColorTop = ((uint)(GetOleColorFromColor(value)));
            }
        }

        /// <summary>
        /// Same conversion as the three band colors; a color set with partial alpha reads back
        /// opaque.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [ComAliasName("System.UInt32")]
        [DispId(210)]
        public virtual System.Drawing.Color Color {
            get {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("Color", ActiveXInvokeKind.PropertyGet);
                }
                return GetColorFromOleColor(this.ocx.Color);
            }
            set {
                if ((this.ocx == null)) {
                    throw new InvalidActiveXStateException("Color", ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Color = ((uint)(GetOleColorFromColor(value)));
            }
        }

        /// <summary>
        /// The only place ocx is set; if the cast throws, the catch drops the exception, ocx stays
        /// null and every property then throws InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                this.ocx = ((VCProX.IvcproDisplayBandsX)(this.GetOcx()));
            }
            catch (System.Exception) {
            }
        }
    }
}
