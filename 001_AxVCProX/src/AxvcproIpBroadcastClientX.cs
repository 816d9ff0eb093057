/*
 * Hosts a COM ActiveX control on a Windows Forms surface through AxHost and exposes its members to
 * managed code. AxHost calls AttachInterfaces, which casts the created control to
 * IvcproIpBroadcastClientX and stores it in ocx. Each property and method then forwards to ocx and
 * throws InvalidActiveXStateException while ocx is null. CreateSink connects an
 * AxvcproIpBroadcastClientXEventMulticaster to the control's IvcproBaseEvents connection point,
 * and DetachSink ends that connection through the stored cookie. Incoming data notifications go
 * through RaiseOnOnDataAvailable to the handlers subscribed to OnDataAvailable.
 */
namespace AxVCProX
{
    using System;
    using System.ComponentModel;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using VCProX;

    /// <summary>
    /// ClsidAttribute ties this wrapper to the same COM class id that the constructor passes to
    /// AxHost, and DesignTimeVisible lets the designer show the control.
    /// </summary>
    [DesignTimeVisible(true), AxHost.ClsidAttribute("{4eeccba3-27f2-4ea3-8ef7-14b42f470806}")]
    public class AxvcproIpBroadcastClientX : AxHost
    {
        /// <summary>
        /// Sink object created in CreateSink and handed to the connection point; its callbacks lead
        /// back to this instance.
        /// </summary>
        private AxvcproIpBroadcastClientXEventMulticaster eventMulticaster;
        /// <summary>
        /// Records the connection made in CreateSink; DetachSink needs it to disconnect.
        /// </summary>
        private ConnectionPointCookie cookie;
        /// <summary>
        /// Combined delegate of all OnDataAvailable subscribers, or null when there are none.
        /// </summary>
        private EventHandler h;
        /// <summary>
        /// Typed COM interface set by AttachInterfaces; it is null before the control exists or if
        /// the cast failed, and every forwarding member checks it first.
        /// </summary>
        private IvcproIpBroadcastClientX ocx;

        /// <summary>
        /// AxHost uses this class id string to create the underlying COM object.
        /// </summary>
        public AxvcproIpBroadcastClientX() : base("4eeccba3-27f2-4ea3-8ef7-14b42f470806")
        {
        }

        /// <summary>
        /// DispId gives the control's dispatch member id, and the Hidden serialization setting
        /// keeps the designer from writing this value into generated form code; every property here
        /// carries the same setting.
        /// </summary>
        [DispId(0xc9), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool Active
        {
            get
            {
                // Guard shared by every member: the exception names the member and the access kind
                // (PropertyGet, PropertySet or MethodInvoke), so a call made before the control is
                // attached reports exactly what was attempted.
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Active", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Active;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Active", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Active = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0xca)]
        public virtual bool AutoActivate
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AutoActivate", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AutoActivate;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("AutoActivate", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AutoActivate = value;
            }
        }

        [DispId(0xd3), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string BindTo
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("BindTo", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.BindTo;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("BindTo", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.BindTo = value;
            }
        }

        /// <summary>
        /// Read-only in the wrapper, like DataSizeOut: only a getter is exposed, so assigning it
        /// does not compile.
        /// </summary>
        [DispId(0xd0), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int DataSizeIn
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DataSizeIn", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataSizeIn;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0xd1)]
        public virtual int DataSizeOut
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DataSizeOut", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataSizeOut;
            }
        }

        [DispId(0xd4), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool EnableDataProcessing
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("EnableDataProcessing", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EnableDataProcessing;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("EnableDataProcessing", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EnableDataProcessing = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0xcd)]
        public virtual bool IsFormatProvider
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("IsFormatProvider", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.IsFormatProvider;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("IsFormatProvider", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.IsFormatProvider = value;
            }
        }

        [DispId(0xcb), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string DumpInput
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DumpInput", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DumpInput;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DumpInput", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DumpInput = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0xcc)]
        public virtual string DumpOutput
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DumpOutput", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DumpOutput;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("DumpOutput", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DumpOutput = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), DispId(0xd2)]
        public virtual bool SyncEvents
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("SyncEvents", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SyncEvents;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("SyncEvents", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SyncEvents = value;
            }
        }

        [DispId(0xcf), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string Port
        {
            get
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Port", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Port;
            }
            set
            {
                if (this.ocx == null)
                {
                    throw new AxHost.InvalidActiveXStateException("Port", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Port = value;
            }
        }

        /// <summary>
        /// The string passes to the control unchanged; removeConsumer2 takes the same kind of
        /// argument.
        /// </summary>
        public virtual void addConsumer2(string value)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("addConsumer2", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.addConsumer2(value);
        }

        /// <summary>
        /// Returns the control's string result as is, with no conversion in the wrapper.
        /// </summary>
        public virtual string asConsumer()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("asConsumer", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.asConsumer();
        }

        /// <summary>
        /// AxHost calls this after creating the control; if the object from GetOcx does not
        /// implement IvcproIpBroadcastClientX, the cast throws, the exception is caught, ocx stays
        /// null, and every member later throws InvalidActiveXStateException.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                this.ocx = (IvcproIpBroadcastClientX) this.GetOcx();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Needs ocx from AttachInterfaces; ConnectionPointCookie looks up the control's
        /// IvcproBaseEvents connection point and attaches the multicaster, which must implement
        /// that interface to be accepted.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxvcproIpBroadcastClientXEventMulticaster(this);
                this.cookie = new ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(IvcproBaseEvents));
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Ends the event connection through the cookie saved by CreateSink; after this, no further
        /// OnDataAvailable callbacks reach the multicaster from this connection.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                this.cookie.Disconnect();
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// The result comes back typed as object, so callers must cast it to whatever the control
        /// returns.
        /// </summary>
        public virtual object GetData()
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("GetData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.GetData();
        }

        /// <summary>
        /// Internal, so the multicaster in this assembly can reach it; the null check is needed
        /// because h is null when no handler is subscribed.
        /// </summary>
        internal void RaiseOnOnDataAvailable(object sender, EventArgs e)
        {
            if (this.h != null)
            {
                this.h(sender, e);
            }
        }

        public virtual void removeConsumer2(string value)
        {
            if (this.ocx == null)
            {
                throw new AxHost.InvalidActiveXStateException("removeConsumer2", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.removeConsumer2(value);
        }

        /// <summary>
        /// Custom accessors keep handlers in h. Synchronized locks on the instance so that
        /// concurrent add and remove calls cannot lose a subscriber. Example: adding A and then B
        /// makes h call A and then B; removing both sets h back to null.
        /// </summary>
        public event EventHandler OnDataAvailable
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                this.h = (EventHandler) Delegate.Combine(this.h, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                this.h = (EventHandler) Delegate.Remove(this.h, value);
            }
        }
    }
}
