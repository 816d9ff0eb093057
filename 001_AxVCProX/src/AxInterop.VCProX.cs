/*
 * Wraps an ActiveX control, created from a fixed CLSID, as a Windows Forms control so a form can
 * host it and call it from .NET. Every property and method first checks that the COM interface in
 * ocx is set, throws AxHost.InvalidActiveXStateException if it is not, and otherwise forwards the
 * call unchanged. AxHost calls AttachInterfaces to fill ocx and CreateSink to hook the control's
 * event interface. The control's OnDataAvailable callback reaches
 * AxvcproWaveMixerXEventMulticaster, which raises the host's OnDataAvailable .NET event. Compiler
 * warning 1591 about missing XML doc comments is turned off for the whole file and turned back on
 * after the namespace.
 */
#pragma warning disable 1591

namespace AxVCProX
{
    using System;
    using System.Runtime.InteropServices;
    using System.ComponentModel;
    using System.Windows.Forms;


    /// <summary>
    /// The Clsid attribute and the string passed to the base constructor name the same class ID,
    /// with and without braces; AxHost uses the constructor string to create the control instance.
    /// </summary>
    [DesignTimeVisible(true)]
    [System.Windows.Forms.AxHost.ClsidAttribute("{1a3e6b03-937a-434a-927c-77b7e129fb3f}")]
    public class AxvcproWaveMixerX : System.Windows.Forms.AxHost
    {
        /// <summary>
        /// Null until AttachInterfaces manages the cast; because that method swallows exceptions, a
        /// failed cast leaves this null and every member below then throws
        /// InvalidActiveXStateException.
        /// </summary>
        private VCProX.IvcproWaveMixerX ocx;
        /// <summary>
        /// Built in CreateSink and kept in a field, so the sink object lives as long as the host
        /// that receives its callbacks.
        /// </summary>
        private AxvcproWaveMixerXEventMulticaster eventMulticaster;
        /// <summary>
        /// Set only when the ConnectionPointCookie constructor returns; DetachSink calls Disconnect
        /// on it inside a try, so a cookie that was never set ends in a caught exception.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;

        public AxvcproWaveMixerX() : 
                base("1a3e6b03-937a-434a-927c-77b7e129fb3f")
        {
        }

        /// <summary>
        /// DispId 201 ties this property to the control's dispatch member; Hidden keeps the
        /// designer from writing the value into generated form code, so it must be set at run time
        /// after the control exists.
        /// </summary>
        [DispId(201)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool Active
        {
            get
            {
                // The get and set paths each repeat this check and pass PropertyGet or
                // PropertySet, so the exception names both the member and the kind of access that
                // failed.
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Active", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Active;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Active", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Active = value;
            }
        }

        /// <summary>
        /// Same forwarding pattern as Active, for dispatch id 202; the value is read and written on
        /// the control itself and is not cached here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(202)]
        public virtual bool AutoActivate
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("AutoActivate", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AutoActivate;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("AutoActivate", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AutoActivate = value;
            }
        }

        /// <summary>
        /// Boolean forwarded to dispatch id 203 with no checks beyond the null test on ocx.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(203)]
        public virtual bool CalcVolume
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CalcVolume", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.CalcVolume;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CalcVolume", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.CalcVolume = value;
            }
        }

        /// <summary>
        /// String property; the value passes to and from the control as is, with no validation or
        /// null handling on this side.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(206)]
        public virtual string DumpInput
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DumpInput", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DumpInput;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DumpInput", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DumpInput = value;
            }
        }

        /// <summary>
        /// Output counterpart of DumpInput on dispatch id 207, with the same pass-through
        /// behaviour.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(207)]
        public virtual string DumpOutput
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DumpOutput", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DumpOutput;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DumpOutput", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DumpOutput = value;
            }
        }

        /// <summary>
        /// Boolean forwarded to dispatch id 211.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(211)]
        public virtual bool IsFormatProvider
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("IsFormatProvider", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.IsFormatProvider;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("IsFormatProvider", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.IsFormatProvider = value;
            }
        }

        /// <summary>
        /// Integer forwarded to dispatch id 214 with no range check, so any limits come from the
        /// control.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(214)]
        public virtual int OverNum
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("OverNum", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.OverNum;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("OverNum", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.OverNum = value;
            }
        }

        /// <summary>
        /// This and the next two properties carry PCM bits per sample, channel count and sample
        /// rate as plain ints; values such as 16, 2 and 44100 are sent on without checks here.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(215)]
        public virtual int PcmBitsPerSample
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PcmBitsPerSample", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PcmBitsPerSample;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PcmBitsPerSample", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PcmBitsPerSample = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(216)]
        public virtual int PcmNumChannels
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PcmNumChannels", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PcmNumChannels;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PcmNumChannels", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PcmNumChannels = value;
            }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(217)]
        public virtual int PcmSamplesPerSec
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PcmSamplesPerSec", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PcmSamplesPerSec;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PcmSamplesPerSec", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PcmSamplesPerSec = value;
            }
        }

        /// <summary>
        /// Dispatch id 221 is declared before 204 below; the ids come from the control's interface,
        /// so the order of declaration makes no difference.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(221)]
        public virtual bool AddSilence
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("AddSilence", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AddSilence;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("AddSilence", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AddSilence = value;
            }
        }

        /// <summary>
        /// Boolean forwarded to dispatch id 204.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(204)]
        public virtual bool RealTime
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RealTime", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RealTime;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("RealTime", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RealTime = value;
            }
        }

        /// <summary>
        /// Read-only: there is no setter, so assigning this from .NET code fails to compile.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(208)]
        public virtual int DataSizeIn
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DataSizeIn", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataSizeIn;
            }
        }

        /// <summary>
        /// Read-only like DataSizeIn, read from dispatch id 209.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(209)]
        public virtual int DataSizeOut
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DataSizeOut", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DataSizeOut;
            }
        }

        /// <summary>
        /// Boolean forwarded to dispatch id 212.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(212)]
        public virtual bool SyncEvents
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SyncEvents", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SyncEvents;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SyncEvents", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SyncEvents = value;
            }
        }

        /// <summary>
        /// Typed with the unaSilenceDetectionMode enum from the VCProX interop assembly, so the
        /// value crosses to COM as that enum and not as a raw int.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(218)]
        public virtual VCProX.unaSilenceDetectionMode SilenceDetectionMode
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SilenceDetectionMode", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SilenceDetectionMode;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SilenceDetectionMode", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SilenceDetectionMode = value;
            }
        }

        /// <summary>
        /// Boolean forwarded to dispatch id 222.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(222)]
        public virtual bool EnableDataProcessing
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EnableDataProcessing", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.EnableDataProcessing;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("EnableDataProcessing", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.EnableDataProcessing = value;
            }
        }

        /// <summary>
        /// Raised only through RaiseOnOnDataAvailable, which the event multicaster calls; handlers
        /// get an empty EventArgs, so any data has to be fetched afterwards, for example with
        /// GetData.
        /// </summary>
        public event System.EventHandler OnDataAvailable;

        /// <summary>
        /// The window handle is passed as an int; the control's boolean result is returned
        /// unchanged.
        /// </summary>
        public virtual bool FormatChoose(string title, int handle)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("FormatChoose", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            bool var_result = this.ocx.FormatChoose(title, handle);
            return var_result;
        }

        /// <summary>
        /// Channel and volume are forwarded as given; the matching read is GetVolume.
        /// </summary>
        public virtual void SetVolume(int channel, int volume)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetVolume", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetVolume(channel, volume);
        }

        /// <summary>
        /// addConsumer2 and removeConsumer2 both pass a single string to the control and return
        /// nothing, so any failure comes back only as an exception from the COM call.
        /// </summary>
        public virtual void addConsumer2(string value)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("addConsumer2", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.addConsumer2(value);
        }

        public virtual void removeConsumer2(string value)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("removeConsumer2", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.removeConsumer2(value);
        }

        /// <summary>
        /// Returns the control's string result unchanged.
        /// </summary>
        public virtual string asConsumer()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("asConsumer", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            string var_result = this.ocx.asConsumer();
            return var_result;
        }

        /// <summary>
        /// The result arrives as a COM VARIANT mapped to object; the caller has to cast it to the
        /// expected runtime type.
        /// </summary>
        public virtual object GetData()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            object var_result = this.ocx.GetData();
            return var_result;
        }

        /// <summary>
        /// Passed by ref, so the control may replace the object, and the caller's variable holds
        /// whatever the control left there once the call returns.
        /// </summary>
        public virtual void SetData(ref object value)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("SetData", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.SetData(ref value);
        }

        /// <summary>
        /// Forwarded with no arguments and no result.
        /// </summary>
        public virtual void Flush()
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("Flush", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Flush();
        }

        /// <summary>
        /// Returns the control's value for the given channel without any conversion.
        /// </summary>
        public virtual int GetVolume(int channel)
        {
            if ((this.ocx == null))
            {
                throw new AxHost.InvalidActiveXStateException("GetVolume", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            int var_result = this.ocx.GetVolume(channel);
            return var_result;
        }

        /// <summary>
        /// AxHost calls this to hook up events; any exception is caught and dropped, so a failed
        /// connection leaves the control usable but OnDataAvailable never fires.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                // Created first because the cookie constructor needs the sink object that will
                // receive the IvcproBaseEvents calls.
                this.eventMulticaster = new AxvcproWaveMixerXEventMulticaster(this);
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(VCProX.IvcproBaseEvents));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Breaks the connection made in CreateSink; errors are swallowed, so teardown carries on
        /// even if the connection was never made.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// GetOcx returns the underlying COM object; if the cast to IvcproWaveMixerX throws, ocx
        /// stays null and the error surfaces later as InvalidActiveXStateException from the first
        /// member used.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                this.ocx = ((VCProX.IvcproWaveMixerX)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Internal so only code in this assembly, the multicaster, can raise the event; with no
        /// subscribers the null check makes the call do nothing.
        /// </summary>
        internal void RaiseOnOnDataAvailable(object sender, System.EventArgs e)
        {
            if ((this.OnDataAvailable != null))
            {
                this.OnDataAvailable(sender, e);
            }
        }
    }

    /// <summary>
    /// ClassInterface None means COM sees only the IvcproBaseEvents interface this class
    /// implements, with no generated class interface.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxvcproWaveMixerXEventMulticaster : VCProX.IvcproBaseEvents
    {

        /// <summary>
        /// The host control whose event is raised; set once in the constructor and never replaced.
        /// </summary>
        private AxvcproWaveMixerX parent;

        public AxvcproWaveMixerXEventMulticaster(AxvcproWaveMixerX parent)
        {
            this.parent = parent;
        }

        /// <summary>
        /// Called by the control through the connection point with no arguments; it builds a fresh
        /// EventArgs and passes the parent as sender, so handlers see the host control and not this
        /// multicaster.
        /// </summary>
        public virtual void OnDataAvailable()
        {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnDataAvailable(this.parent, e);
        }
    }
}
#pragma warning restore 1591
