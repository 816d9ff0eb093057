/*
 * Hosts a second COM control in a Windows Forms AxHost, built the same way as the other wrapper
 * here. AttachInterfaces stores the object as VCProX.IvcproIPReceiverX in ocx, and properties and
 * methods forward to it, throwing InvalidActiveXStateException while it is null. It uses the same
 * IvcproBaseEvents callback interface, so CreateSink connects an
 * AxvcproIPReceiverXEventMulticaster whose OnDataAvailable calls RaiseOnOnDataAvailable, which
 * passes the event on to managed subscribers.
 */
namespace AxVCProX {

    using System;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using System.Drawing.Design;
    using System.ComponentModel;

    /// <summary>
    /// Must match the CLSID string passed to the base constructor, because AxHost creates the COM
    /// object from it.
    /// </summary>
    [AxHost.ClsidAttribute("{278a4490-cb3f-4cc1-b0bb-19a80bd6aef7}")]
    [DesignTimeVisible(true)]
    public class AxvcproIPReceiverX : AxHost {

        /// <summary>
        /// Null until AttachInterfaces succeeds; every member checks it before calling through.
        /// </summary>
        private VCProX.IvcproIPReceiverX ocx;
        private AxvcproIPReceiverXEventMulticaster eventMulticaster;
        private ConnectionPointCookie cookie;
        /// <summary>
        /// Delegate list behind OnDataAvailable; null while there are no subscribers.
        /// </summary>
        private System.EventHandler dataAvailableHandler;

        public AxvcproIPReceiverX() : base("278a4490-cb3f-4cc1-b0bb-19a80bd6aef7") {
        }

/// <summary>
/// Hidden keeps the designer from serializing these properties, so they have to be set in code
/// after the control is created.
/// </summary>
[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(203)]
public virtual  bool Active  {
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

/// <summary>
/// URI, Description, SDP, bind2port and bind2ip are strings passed through without parsing;
/// bind2port is typed as a string, not a number, so callers must format the port themselves.
/// </summary>
[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(204)]
public virtual  string URI  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("URI", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.URI;
}
set {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("URI", AxHost.ActiveXInvokeKind.PropertySet);
}
this.ocx.URI = value;
}
}

[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(205)]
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

[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(206)]
public virtual  string Description  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("Description", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.Description;
}
set {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("Description", AxHost.ActiveXInvokeKind.PropertySet);
}
this.ocx.Description = value;
}
}

[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(207)]
public virtual  string SDP  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("SDP", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.SDP;
}
set {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("SDP", AxHost.ActiveXInvokeKind.PropertySet);
}
this.ocx.SDP = value;
}
}

[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(208)]
public virtual  string bind2port  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("bind2port", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.bind2port;
}
set {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("bind2port", AxHost.ActiveXInvokeKind.PropertySet);
}
this.ocx.bind2port = value;
}
}

[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
[DispIdAttribute(209)]
public virtual  string bind2ip  {
get {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("bind2ip", AxHost.ActiveXInvokeKind.PropertyGet);
}
return this.ocx.bind2ip;
}
set {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("bind2ip", AxHost.ActiveXInvokeKind.PropertySet);
}
this.ocx.bind2ip = value;
}
}

/// <summary>
/// Synchronized accessors lock the instance while delegates are combined or removed, so subscribers
/// can be changed from several threads without losing one.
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
/// All six results come from one COM call through out parameters. If ocx is null, the method throws
/// before any of them is assigned, so the caller gets none.
/// </summary>
public virtual  void getStreamInfo(out int dynType, out int encoding, out string media, out int pcm_sps, out int pcm_nch, out int pcm_bits) {
if ((this.ocx == null)) {
throw new AxHost.InvalidActiveXStateException("getStreamInfo", AxHost.ActiveXInvokeKind.MethodInvoke);
}
this.ocx.getStreamInfo(out dynType, out encoding, out media, out pcm_sps, out pcm_nch, out pcm_bits);
}

/// <summary>
/// Depends on ocx from AttachInterfaces; a failure here is caught and leaves the event unconnected.
/// </summary>
protected override void CreateSink() {
try {
this.eventMulticaster = new AxvcproIPReceiverXEventMulticaster(this);
this.cookie = new ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(VCProX.IvcproBaseEvents));
}
 catch (System.Exception ) {
}
}

/// <summary>
/// cookie is null when CreateSink failed; the resulting exception is caught here, as is any
/// exception from Disconnect.
/// </summary>
protected override void DetachSink() {
try {
this.cookie.Disconnect();
}
 catch (System.Exception ) {
}
}

/// <summary>
/// The cast fails if the created object lacks IvcproIPReceiverX; the exception is caught and ocx
/// stays null.
/// </summary>
protected override void AttachInterfaces() {
try {
this.ocx = ((VCProX.IvcproIPReceiverX)(this.GetOcx()));
}
 catch (System.Exception ) {
}
}

/// <summary>
/// Invoked for each COM callback; it does nothing when there are no subscribers.
/// </summary>
internal void RaiseOnOnDataAvailable(object sender, EventArgs e) {
if ((this.dataAvailableHandler != null)) {
this.dataAvailableHandler(sender, e);
}
}
}

/// <summary>
/// No class interface, so COM reaches this sink only through IvcproBaseEvents.
/// </summary>
[System.Runtime.InteropServices.ClassInterfaceAttribute(ClassInterfaceType.None)]
public class AxvcproIPReceiverXEventMulticaster : VCProX.IvcproBaseEvents {
private AxvcproIPReceiverX parent;

public AxvcproIPReceiverXEventMulticaster(AxvcproIPReceiverX parent) {
this.parent = parent;
}

/// <summary>
/// Passes the host control, not the multicaster, as sender, with an empty EventArgs because the
/// callback carries no data.
/// </summary>
public virtual  void OnDataAvailable() {
System.EventArgs e = new System.EventArgs();
this.parent.RaiseOnOnDataAvailable(this.parent, e);
}
}
}
