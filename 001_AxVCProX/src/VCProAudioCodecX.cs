/*
 * Wraps a COM control in a Windows Forms AxHost so managed code can host it, read and write its
 * settings, call its methods and receive its data-available callback as a .NET event.
 * AttachInterfaces casts the hosted object to the control's interface and keeps it in ocx. Every
 * property and method afterwards forwards straight to that reference, and each throws
 * InvalidActiveXStateException while ocx is still null. CreateSink connects a second class, the
 * event multicaster, to the control's IvcproBaseEvents connection point; when the control calls
 * back, the multicaster hands the call to the wrapper, which raises OnDataAvailable. DetachSink
 * undoes that connection through the stored cookie.
 */
using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using System.ComponentModel;

namespace AxVCProX
{
	/// <summary>
	/// AxHost reads this GUID to know which COM class the wrapper stands for; the constructor
	/// passes the same GUID string to the base class.
	/// </summary>
	[AxHost.ClsidAttribute("{7916e1af-11dc-45f0-9d8e-b973b495a62a}")]
	[DesignTimeVisible(true)]
	public class AxvcproWaveCodecDeviceX : System.Windows.Forms.AxHost
	{
		/// <summary>
		/// Typed reference to the hosted control; it is null until AttachInterfaces succeeds. The
		/// check every member makes against it turns a call made before that point into an
		/// InvalidActiveXStateException instead of a NullReferenceException.
		/// </summary>
		private VCProX.IvcproWaveCodecDeviceX ocx = null;
		/// <summary>
		/// Receives the control's callbacks; it is created in CreateSink and kept in this field
		/// alongside the cookie.
		/// </summary>
		private AxvcproWaveCodecDeviceXEventMulticaster eventMulticaster = null;
		/// <summary>
		/// Handle to the connection made in CreateSink; DetachSink calls Disconnect on it. It stays
		/// null if CreateSink fails before the cookie is built.
		/// </summary>
		private System.Windows.Forms.AxHost.ConnectionPointCookie cookie = null;

		/// <summary>
		/// Passing the CLSID string lets the base AxHost create the control; ocx and the event sink
		/// are not set here but later, by the AxHost overrides below.
		/// </summary>
		public AxvcproWaveCodecDeviceX() : base("7916e1af-11dc-45f0-9d8e-b973b495a62a")
		{
		}

		/// <summary>
		/// Every property in this class follows the same pattern: hidden from designer code
		/// serialization, tagged with the control's dispatch id, and forwarding get and set to ocx
		/// after the null check. The wrapper stores no copy of any value, so each read goes back to
		/// the control.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)][DispId(203)]	public virtual bool Active
		{
			get
			{
				if(this.ocx == null)
				{
					// The exception names the member and whether it was a get, a set or a method
					// call, so a failure before the control is attached points to the exact entry
					// point.
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Active", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return this.ocx.Active;
			}
			set
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Active", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}

				this.ocx.Active = value;
			}
		}

		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)][DispId(204)]	public virtual bool AutoActivate
		{
			get
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutoActivate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return this.ocx.AutoActivate;
			}
			set
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutoActivate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}

				this.ocx.AutoActivate = value;
			}
		}

		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)][DispId(205)]	public virtual bool CalcVolume
		{
			get
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CalcVolume", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return this.ocx.CalcVolume;
			}
			set
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CalcVolume", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}

				this.ocx.CalcVolume = value;
			}
		}

		/// <summary>
		/// Raised through RaiseOnOnDataAvailable when the multicaster receives the control's
		/// OnDataAvailable callback. Handlers get the wrapper as sender and an empty EventArgs, so
		/// the event itself carries no data; handlers read what they need from the wrapper's
		/// members.
		/// </summary>
		public event System.EventHandler OnDataAvailable;

		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)][DispId(208)]	public virtual string DumpInput
		{
			get
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DumpInput", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return this.ocx.DumpInput;
			}
			set
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DumpInput", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}

				this.ocx.DumpInput = value;
			}
		}

		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)][DispId(209)]	public virtual string DumpOutput
		{
			get
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DumpOutput", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return this.ocx.DumpOutput;
			}
			set
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DumpOutput", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}

				this.ocx.DumpOutput = value;
			}
		}

		/// <summary>
		/// The value is passed through as a plain int; no range check happens on the managed side.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)][DispId(210)]	public virtual int FormatTag
		{
			get
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FormatTag", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return this.ocx.FormatTag;
			}
			set
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FormatTag", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}

				this.ocx.FormatTag = value;
			}
		}

		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)][DispId(211)]	public virtual bool FormatTagImmunable
		{
			get
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FormatTagImmunable", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return this.ocx.FormatTagImmunable;
			}
			set
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FormatTagImmunable", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}

				this.ocx.FormatTagImmunable = value;
			}
		}

		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)][DispId(212)]	public virtual bool InputIsPcm
		{
			get
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InputIsPcm", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return this.ocx.InputIsPcm;
			}
			set
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("InputIsPcm", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}

				this.ocx.InputIsPcm = value;
			}
		}

		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)][DispId(213)]	public virtual bool IsFormatProvider
		{
			get
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IsFormatProvider", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return this.ocx.IsFormatProvider;
			}
			set
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("IsFormatProvider", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}

				this.ocx.IsFormatProvider = value;
			}
		}

		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)][DispId(216)]	public virtual int OverNum
		{
			get
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OverNum", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return this.ocx.OverNum;
			}
			set
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OverNum", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}

				this.ocx.OverNum = value;
			}
		}

		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)][DispId(217)]	public virtual int PcmBitsPerSample
		{
			get
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PcmBitsPerSample", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return this.ocx.PcmBitsPerSample;
			}
			set
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PcmBitsPerSample", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}

				this.ocx.PcmBitsPerSample = value;
			}
		}

		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)][DispId(218)]	public virtual int PcmNumChannels
		{
			get
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PcmNumChannels", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return this.ocx.PcmNumChannels;
			}
			set
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PcmNumChannels", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}

				this.ocx.PcmNumChannels = value;
			}
		}

		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)][DispId(219)]	public virtual int PcmSamplesPerSec
		{
			get
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PcmSamplesPerSec", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return this.ocx.PcmSamplesPerSec;
			}
			set
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PcmSamplesPerSec", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}

				this.ocx.PcmSamplesPerSec = value;
			}
		}

		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)][DispId(220)]	public virtual bool RealTime
		{
			get
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RealTime", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return this.ocx.RealTime;
			}
			set
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RealTime", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}

				this.ocx.RealTime = value;
			}
		}

		/// <summary>
		/// Methods follow the same guard-then-forward shape as the properties; the channel argument
		/// reaches the control unchanged and the control's return value is returned as is.
		/// </summary>
		public virtual int GetVolume(int channel)
		{
			if(this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetVolume", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			int ret = this.ocx.GetVolume(channel);
			return ret;
		}

		/// <summary>
		/// title and handle go to the control unchanged, and the bool it reports is returned
		/// directly; nothing in the wrapper changes state on either result.
		/// </summary>
		public virtual bool FormatChoose(string title, int handle)
		{
			if(this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FormatChoose", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			bool ret = this.ocx.FormatChoose(title, handle);
			return ret;
		}

		/// <summary>
		/// Same call shape as FormatChoose, but the control's result is a string instead of a bool.
		/// </summary>
		public virtual string FormatChooseStr(string title, int handle)
		{
			if(this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FormatChooseStr", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			string ret = this.ocx.FormatChooseStr(title, handle);
			return ret;
		}

		/// <summary>
		/// Takes a string and returns the control's bool; the wrapper does not parse or check the
		/// string.
		/// </summary>
		public virtual bool FormatSetStr(string format)
		{
			if(this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FormatSetStr", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			bool ret = this.ocx.FormatSetStr(format);
			return ret;
		}

		/// <summary>
		/// Both arguments pass through unchanged and nothing is returned, so the caller learns of a
		/// failure only through an exception from the call.
		/// </summary>
		public virtual void SetVolume(int channel, int volume)
		{
			if(this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetVolume", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.SetVolume(channel, volume);
		}

		/// <summary>
		/// addConsumer2 and removeConsumer2 each pass a single string to the control. The wrapper
		/// keeps no list of its own, so matching each add with its remove is up to the caller.
		/// </summary>
		public virtual void addConsumer2(string value)
		{
			if(this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("addConsumer2", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.addConsumer2(value);
		}

		public virtual void removeConsumer2(string value)
		{
			if(this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("removeConsumer2", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.removeConsumer2(value);
		}

		/// <summary>
		/// Returns the control's string result unchanged, with no caching in the wrapper.
		/// </summary>
		public virtual string asConsumer()
		{
			if(this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("asConsumer", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			string ret = this.ocx.asConsumer();
			return ret;
		}

		/// <summary>
		/// The result is typed object because the COM interface returns a VARIANT; its run-time
		/// type depends on the control, and callers must cast it.
		/// </summary>
		public virtual object GetData()
		{
			if(this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetData", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			object ret = this.ocx.GetData();
			return ret;
		}

		/// <summary>
		/// value is passed by reference, so whatever the control writes back into the argument is
		/// visible in the caller's variable after the call.
		/// </summary>
		public virtual void SetData(ref object value)
		{
			if(this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetData", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.SetData(ref value);
		}

		/// <summary>
		/// Forwards a parameterless call; no wrapper state changes before or after it.
		/// </summary>
		public virtual void Flush()
		{
			if(this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Flush", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.Flush();
		}

		/// <summary>
		/// DataSizeIn and DataSizeOut have only getters, so these values can be read but never
		/// assigned through the wrapper.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)][DispId(207)]	public virtual int DataSizeIn
		{
			get
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DataSizeIn", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return this.ocx.DataSizeIn;
			}
		}

		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)][DispId(214)]	public virtual int DataSizeOut
		{
			get
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DataSizeOut", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return this.ocx.DataSizeOut;
			}
		}

		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)][DispId(221)]	public virtual bool SyncEvents
		{
			get
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SyncEvents", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return this.ocx.SyncEvents;
			}
			set
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SyncEvents", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}

				this.ocx.SyncEvents = value;
			}
		}

		/// <summary>
		/// The property type is the control's own enumeration from the interop assembly, so values
		/// pass to the control without conversion.
		/// </summary>
		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)][DispId(225)]	public virtual VCProX.unaSilenceDetectionMode SilenceDetectionMode
		{
			get
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SilenceDetectionMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return this.ocx.SilenceDetectionMode;
			}
			set
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SilenceDetectionMode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}

				this.ocx.SilenceDetectionMode = value;
			}
		}

		[System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)][DispId(226)]	public virtual bool EnableDataProcessing
		{
			get
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnableDataProcessing", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}

				return this.ocx.EnableDataProcessing;
			}
			set
			{
				if(this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnableDataProcessing", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}

				this.ocx.EnableDataProcessing = value;
			}
		}

		/// <summary>
		/// AxHost calls this override when the control needs its event sink. The multicaster is
		/// built first because the cookie constructor subscribes it to the IvcproBaseEvents
		/// connection point on ocx. Any exception is caught, so a failed connection leaves
		/// OnDataAvailable never raised without stopping the host.
		/// </summary>
		protected override void CreateSink()
		{
			try
			{
				this.eventMulticaster = new AxvcproWaveCodecDeviceXEventMulticaster(this);
				this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie (this.ocx, this.eventMulticaster, typeof(VCProX.IvcproBaseEvents));
			}
			catch(System.Exception)
			{
			}
		}

		/// <summary>
		/// Breaks the connection made in CreateSink. If CreateSink never built the cookie, the
		/// field is null and the resulting exception is caught here, so this method never lets an
		/// exception escape.
		/// </summary>
		protected override void DetachSink()
		{
			try
			{
				this.cookie.Disconnect();
			}
			catch(System.Exception)
			{
			}
		}

		/// <summary>
		/// AxHost calls this once the COM object exists; GetOcx returns that object, and the cast
		/// to the control's interface fills ocx. If the cast fails, the exception is caught, ocx
		/// stays null, and every later member call throws InvalidActiveXStateException.
		/// </summary>
		protected override void AttachInterfaces()
		{
			try
			{
				this.ocx = (VCProX.IvcproWaveCodecDeviceX)this.GetOcx();
			}
			catch(System.Exception)
			{
			}
		}

		/// <summary>
		/// In the code shown, only the multicaster calls this. The null check skips the call when
		/// no handler is subscribed, since invoking a null delegate would throw.
		/// </summary>
		internal void RaiseOnOnDataAvailable(object sender, System.EventArgs e)
		{
			if (OnDataAvailable != null)
			{
				OnDataAvailable(sender, e);
			}
		}

	}

	/// <summary>
	/// ClassInterfaceType.None stops COM interop from generating a class interface, so the control
	/// sees only the IvcproBaseEvents implementation when it calls back.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxvcproWaveCodecDeviceXEventMulticaster : VCProX.IvcproBaseEvents
	{
		
		/// <summary>
		/// The wrapper that owns this sink; every callback is forwarded to it.
		/// </summary>
		private AxvcproWaveCodecDeviceX parent;

		public AxvcproWaveCodecDeviceXEventMulticaster(AxvcproWaveCodecDeviceX parent)
		{
			this.parent = parent;
		}

		/// <summary>
		/// Invoked by the control through the connection point. A new EventArgs is made per call
		/// and the wrapper is passed as sender, so handlers see the hosted control rather than this
		/// sink object.
		/// </summary>
		public virtual void OnDataAvailable()
		{
			System.EventArgs e = new System.EventArgs();
			parent.RaiseOnOnDataAvailable(parent, e);
		}

	}

}
