/*
 * Wraps a COM control in a Windows Forms AxHost so it can be placed on a form and driven from
 * managed code. AttachInterfaces casts the created COM object to VCProX.IvcproAECX and stores it
 * in ocx. Every property and method then forwards to that interface, and each throws
 * InvalidActiveXStateException while ocx is null. CreateSink registers an
 * AxvcproAECXEventMulticaster on the control's IvcproBaseEvents connection point, so each
 * OnDataAvailable callback from COM is raised again as the managed OnDataAvailable event.
 * DetachSink disconnects that sink again.
 */
namespace AxVCProX {

    using System;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using System.Drawing.Design;
    using System.ComponentModel;

    /// <summary>
    /// The CLSID here must match the string passed to the base constructor, because AxHost creates
    /// the COM object from it.
    /// </summary>
    [AxHost.ClsidAttribute("{28f18e01-dab6-4cbe-a28d-805eef71ef49}")]
    [DesignTimeVisible(true)]
    public class AxvcproAECX : AxHost {

        /// <summary>
        /// Typed interface of the hosted COM object, set only by AttachInterfaces; it stays null
        /// before the control is created or if the cast there fails, and every member below tests
        /// it first.
        /// </summary>
        private VCProX.IvcproAECX ocx;
        /// <summary>
        /// Sink created in CreateSink that receives COM callbacks and relays them to this control.
        /// </summary>
        private AxvcproAECXEventMulticaster eventMulticaster;
        /// <summary>
        /// Connection to the control's event source; DetachSink calls Disconnect on it, and it is
        /// still null if CreateSink failed before assigning it.
        /// </summary>
        private ConnectionPointCookie cookie;
        /// <summary>
        /// Managed subscribers to OnDataAvailable; null while none are attached.
        /// </summary>
        private System.EventHandler dataAvailableHandler;

        /// <summary>
        /// Passes the same CLSID as the class attribute so AxHost can instantiate the COM control.
        /// </summary>
        public AxvcproAECX() : base("28f18e01-dab6-4cbe-a28d-805eef71ef49") {
        }

/// <summary>
/// Hidden keeps the designer from writing this value into form initialization code, so it has to be
/// set in code once the control exists; DispId 203 ties the property to the dispatch member with
/// that ID.
/// </summary>
[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(203)]
public virtual  bool Active  {
// Same pattern as every member here: throw InvalidActiveXStateException naming the member and the
// access kind when ocx is null, otherwise forward straight to the COM interface.
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("Active", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.Active;
}
set {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("Active", AxHost.ActiveXInvokeKind.PropertySet);
}
this.ocx.Active = value;
}
}

[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(204)]
public virtual  bool AutoActivate  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("AutoActivate", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.AutoActivate;
}
set {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("AutoActivate", AxHost.ActiveXInvokeKind.PropertySet);
}
this.ocx.AutoActivate = value;
}
}

[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(205)]
public virtual  bool CalcVolume  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("CalcVolume", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.CalcVolume;
}
set {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("CalcVolume", AxHost.ActiveXInvokeKind.PropertySet);
}
this.ocx.CalcVolume = value;
}
}

/// <summary>
/// String value passed through unchanged; this wrapper does no validation of it in either
/// direction.
/// </summary>
[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(206)]
public virtual  string DumpInput  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("DumpInput", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.DumpInput;
}
set {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("DumpInput", AxHost.ActiveXInvokeKind.PropertySet);
}
this.ocx.DumpInput = value;
}
}

[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(207)]
public virtual  string DumpOutput  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("DumpOutput", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.DumpOutput;
}
set {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("DumpOutput", AxHost.ActiveXInvokeKind.PropertySet);
}
this.ocx.DumpOutput = value;
}
}

[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(208)]
public virtual  bool IsFormatProvider  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("IsFormatProvider", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.IsFormatProvider;
}
set {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("IsFormatProvider", AxHost.ActiveXInvokeKind.PropertySet);
}
this.ocx.IsFormatProvider = value;
}
}

/// <summary>
/// Read-only here: no setter is exposed, and the value comes straight from the COM getter, as for
/// DataSizeOut.
/// </summary>
[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(209)]
public virtual  int DataSizeIn  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("DataSizeIn", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.DataSizeIn;
}
}

[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(210)]
public virtual  int DataSizeOut  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("DataSizeOut", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.DataSizeOut;
}
}

[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(211)]
public virtual  int OverNum  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("OverNum", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.OverNum;
}
set {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("OverNum", AxHost.ActiveXInvokeKind.PropertySet);
}
this.ocx.OverNum = value;
}
}

[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(212)]
public virtual  int PcmBitsPerSample  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("PcmBitsPerSample", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.PcmBitsPerSample;
}
set {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("PcmBitsPerSample", AxHost.ActiveXInvokeKind.PropertySet);
}
this.ocx.PcmBitsPerSample = value;
}
}

[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(213)]
public virtual  int PcmNumChannels  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("PcmNumChannels", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.PcmNumChannels;
}
set {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("PcmNumChannels", AxHost.ActiveXInvokeKind.PropertySet);
}
this.ocx.PcmNumChannels = value;
}
}

[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(214)]
public virtual  int PcmSamplesPerSec  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("PcmSamplesPerSec", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.PcmSamplesPerSec;
}
set {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("PcmSamplesPerSec", AxHost.ActiveXInvokeKind.PropertySet);
}
this.ocx.PcmSamplesPerSec = value;
}
}

[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(217)]
public virtual  bool SyncEvents  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("SyncEvents", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.SyncEvents;
}
set {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("SyncEvents", AxHost.ActiveXInvokeKind.PropertySet);
}
this.ocx.SyncEvents = value;
}
}

/// <summary>
/// DSRes, AECStatus, AECMode and StatusStr are read-only pass-throughs built like DataSizeIn.
/// </summary>
[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(218)]
public virtual  int DSRes  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("DSRes", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.DSRes;
}
}

[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(219)]
public virtual  int AECStatus  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("AECStatus", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.AECStatus;
}
}

[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(220)]
public virtual  int AECMode  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("AECMode", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.AECMode;
}
}

[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(221)]
public virtual  string StatusStr  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("StatusStr", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.StatusStr;
}
}

/// <summary>
/// Custom accessors keep subscribers in dataAvailableHandler, and Synchronized locks the instance
/// so concurrent add and remove calls do not lose a delegate. Combining onto null yields just the
/// new handler, and removing the last one leaves null again.
/// </summary>
public event System.EventHandler OnDataAvailable {
[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
add {
this.dataAvailableHandler = ((System.EventHandler)(System.Delegate.Combine(this.dataAvailableHandler, value)));
}
[System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
remove {
this.dataAvailableHandler = ((System.EventHandler)(System.Delegate.Remove(this.dataAvailableHandler, value)));
}
}

/// <summary>
/// addConsumer2 and removeConsumer2 hand the string to the COM control as is; this wrapper does not
/// check its content.
/// </summary>
public virtual  void addConsumer2(string value) {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("addConsumer2", AxHost.ActiveXInvokeKind.MethodInvoke);
}
this.ocx.addConsumer2(value);
}

public virtual  void removeConsumer2(string value) {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("removeConsumer2", AxHost.ActiveXInvokeKind.MethodInvoke);
}
this.ocx.removeConsumer2(value);
}

public virtual  string asConsumer() {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("asConsumer", AxHost.ActiveXInvokeKind.MethodInvoke);
}
string temp = this.ocx.asConsumer();
return temp;
}

/// <summary>
/// Returns the object produced by the COM call without any conversion.
/// </summary>
public virtual  object GetData() {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("GetData", AxHost.ActiveXInvokeKind.MethodInvoke);
}
object temp = this.ocx.GetData();
return temp;
}

/// <summary>
/// The ref parameter lets the COM control replace the argument, and the caller's variable holds the
/// new value after the call.
/// </summary>
public virtual  void SetData(ref object value) {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("SetData", AxHost.ActiveXInvokeKind.MethodInvoke);
}
this.ocx.SetData(ref value);
}

public virtual  void Flush() {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("Flush", AxHost.ActiveXInvokeKind.MethodInvoke);
}
this.ocx.Flush();
}

/// <summary>
/// channel is passed through without range checks in this wrapper.
/// </summary>
public virtual  int GetVolume(int channel) {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("GetVolume", AxHost.ActiveXInvokeKind.MethodInvoke);
}
int temp = this.ocx.GetVolume(channel);
return temp;
}

/// <summary>
/// AxHost calls this to hook up events. It passes ocx, so it relies on AttachInterfaces having
/// stored the interface first. If building the cookie throws, the exception is swallowed and
/// OnDataAvailable never fires.
/// </summary>
protected override void CreateSink() {
try {
this.eventMulticaster = new AxvcproAECXEventMulticaster(this);
this.cookie = new ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(VCProX.IvcproBaseEvents));
}
 catch (System.Exception ) {
}
}

/// <summary>
/// Disconnect unadvises the sink. If CreateSink failed, cookie is null, and the resulting exception
/// is caught here like any other.
/// </summary>
protected override void DetachSink() {
try {
this.cookie.Disconnect();
}
 catch (System.Exception ) {
}
}

/// <summary>
/// GetOcx returns the underlying COM object, and the cast succeeds only if that object implements
/// IvcproAECX. Otherwise the exception is caught, ocx stays null, and every member throws
/// InvalidActiveXStateException.
/// </summary>
protected override void AttachInterfaces() {
try {
this.ocx = ((VCProX.IvcproAECX)(this.GetOcx()));
}
 catch (System.Exception ) {
}
}

/// <summary>
/// The multicaster calls this on each COM callback. The null check covers the case with no
/// subscribers, where invoking the delegate would throw.
/// </summary>
internal void RaiseOnOnDataAvailable(object sender, EventArgs e) {
if ((this.dataAvailableHandler != null)) {
this.dataAvailableHandler(sender, e);
}
}
}

/// <summary>
/// ClassInterfaceType.None exposes no class interface to COM, so the control sees this object only
/// through IvcproBaseEvents.
/// </summary>
[System.Runtime.InteropServices.ClassInterfaceAttribute(ClassInterfaceType.None)]
public class AxvcproAECXEventMulticaster : VCProX.IvcproBaseEvents {
private AxvcproAECX parent;

public AxvcproAECXEventMulticaster(AxvcproAECX parent) {
this.parent = parent;
}

/// <summary>
/// COM entry point for the event; since the callback carries no data, a fresh empty EventArgs is
/// passed, with the host control as sender rather than this multicaster.
/// </summary>
public virtual  void OnDataAvailable() {
System.EventArgs e = new System.EventArgs();
this.parent.RaiseOnOnDataAvailable(this.parent, e);
}
}
}
