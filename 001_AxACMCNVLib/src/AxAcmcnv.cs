namespace AxACMCNVLib {
  using System;
  using System.Runtime.InteropServices;
  using System.ComponentModel;
  using System.Windows.Forms;
  
  
  /// <summary>
  /// Hosts the COM converter control named by the Clsid attribute inside a Windows Forms AxHost.
  /// Every property and both methods check ocx and then forward to the member of the same name on
  /// it. Designers attach ConvertSuccess by default when the control is double-clicked.
  /// </summary>
  [DesignTimeVisibleAttribute(true)]
  [AxHost.ClsidAttribute("{716d8ca6-55fd-11d6-bc22-006008df7aec}")]
  [DefaultEvent("ConvertSuccess")]
  public class AxAcmcnv : AxHost {
    
    /// <summary>
    /// Stays null until AttachInterfaces succeeds. Every property and method checks it first and
    /// throws InvalidActiveXStateException rather than calling through a null reference, so members
    /// are usable only once the control has been created. Without COM (Mono) it holds the converter's
    /// stand-in from the constructor on.
    /// </summary>
    private ACMCNVLib._DAcmcnv ocx;

    /// <summary>
    /// Evaluated once, when the type is initialized. The Mono.Runtime type resolves only under
    /// Mono, and there this wrapper uses the managed AcmConverter in place of creating an ActiveX
    /// object.
    /// </summary>
    private static readonly bool noCom = Type.GetType("Mono.Runtime") != null;
    
    /// <summary>
    /// Built with a reference to this control and used as the event target. When noCom is true, its
    /// handlers are subscribed straight to the AcmConverter events. Otherwise it is passed as the
    /// sink to the COM connection point in CreateSink.
    /// </summary>
    private AxAcmcnvEventMulticaster eventMulticaster;
    
    /// <summary>
    /// Holds the connection made in CreateSink so that DetachSink can undo it. It stays null if
    /// CreateSink never ran or if the ConnectionPointCookie constructor threw.
    /// </summary>
    private AxHost.ConnectionPointCookie cookie;
    
    /// <summary>
    /// The base constructor receives the same CLSID string that the Clsid attribute declares, so
    /// both identify one COM class.
    /// </summary>
    public AxAcmcnv() : 
        base("716d8ca6-55fd-11d6-bc22-006008df7aec") {
      // Under Mono, ocx is assigned here rather than in AttachInterfaces, so the null guards in
      // every member pass immediately after construction. The assignment compiles only because
      // AcmConverter implements _DAcmcnv, which lets the property and method bodies stay the same
      // on both paths.
      if (noCom) {
        AcmConverterStandIn.AcmConverter standIn = new AcmConverterStandIn.AcmConverter();
        this.ocx = standIn;
        this.eventMulticaster = new AxAcmcnvEventMulticaster(this);
        standIn.ConvertSuccess += this.eventMulticaster.ConvertSuccess;
        standIn.ConvertFailure += this.eventMulticaster.ConvertFailure;
      }
    }

    // Without COM there is no ActiveX window to create or show: the control stays an invisible child.
    protected override void SetVisibleCore(bool value) {
      if (!noCom) base.SetVisibleCore(value);
    }

    /// <summary>
    /// Under Mono no window handle is created. On Windows the base call is what moves AxHost toward
    /// creating the ActiveX object, which leads to AttachInterfaces and CreateSink.
    /// </summary>
    protected override void CreateHandle() {
      if (!noCom) base.CreateHandle();
    }

    /// <summary>
    /// Like every property below, neither accessor validates, converts or caches the value. An
    /// empty or null path is handed to the converter as given, and the converter alone decides what
    /// it means.
    /// </summary>
    [DispId(1)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public virtual string DestFile {
      get {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("DestFile", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.DestFile;
      }
      set {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("DestFile", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.DestFile = value;
      }
    }

    [DispId(4)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public virtual string FormatText {
      get {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("FormatText", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.FormatText;
      }
      set {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("FormatText", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.FormatText = value;
      }
    }
    
    /// <summary>
    /// Unlike the other properties, Browsable(false) also hides this one from the property grid.
    /// The other properties are only kept out of designer code serialization.
    /// </summary>
    [DispId(2)]
    [ComAliasName("System.Int32")]
    [Browsable(false)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public virtual int ParenthWnd {
      get {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("ParenthWnd", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.ParenthWnd;
      }
      set {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("ParenthWnd", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.ParenthWnd = value;
      }
    }
    
    [DispId(5)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public virtual string SourceFile {
      get {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("SourceFile", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.SourceFile;
      }
      set {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("SourceFile", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.SourceFile = value;
      }
    }
    
    /// <summary>
    /// The short-typed properties hold 16-bit values, so anything outside -32768 to 32767 must be
    /// narrowed by the caller before assignment.
    /// </summary>
    [DispId(6)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public virtual short nChannels {
      get {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("nChannels", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.nChannels;
      }
      set {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("nChannels", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.nChannels = value;
      }
    }
    
    [DispId(7)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public virtual int nSamplesPerSec {
      get {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("nSamplesPerSec", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.nSamplesPerSec;
      }
      set {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("nSamplesPerSec", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.nSamplesPerSec = value;
      }
    }
    
    [DispId(8)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public virtual short snChannels {
      get {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("snChannels", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.snChannels;
      }
      set {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("snChannels", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.snChannels = value;
      }
    }
    
    [DispId(9)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public virtual int snSamplesPerSec {
      get {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("snSamplesPerSec", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.snSamplesPerSec;
      }
      set {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("snSamplesPerSec", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.snSamplesPerSec = value;
      }
    }
    
    [DispId(10)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public virtual short swBitsPerSample {
      get {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("swBitsPerSample", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.swBitsPerSample;
      }
      set {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("swBitsPerSample", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.swBitsPerSample = value;
      }
    }
    
    [DispId(11)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public virtual short swFormatTag {
      get {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("swFormatTag", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.swFormatTag;
      }
      set {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("swFormatTag", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.swFormatTag = value;
      }
    }
    
    [DispId(12)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public virtual short wBitsPerSample {
      get {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("wBitsPerSample", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.wBitsPerSample;
      }
      set {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("wBitsPerSample", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.wBitsPerSample = value;
      }
    }
    
    [DispId(13)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public virtual short wFormatTag {
      get {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("wFormatTag", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.wFormatTag;
      }
      set {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("wFormatTag", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.wFormatTag = value;
      }
    }

    [DispId(3)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public virtual bool LowPriority {
      get {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("LowPriority", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.LowPriority;
      }
      set {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("LowPriority", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.LowPriority = value;
      }
    }
    
    [DispId(14)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public virtual short nBlockAlign {
      get {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("nBlockAlign", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.nBlockAlign;
      }
      set {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("nBlockAlign", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.nBlockAlign = value;
      }
    }
    
    [DispId(15)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public virtual int nAvgBytesPerSec {
      get {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("nAvgBytesPerSec", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.nAvgBytesPerSec;
      }
      set {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("nAvgBytesPerSec", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.nAvgBytesPerSec = value;
      }
    }
    
    [DispId(16)]
    [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
    public virtual short cbsize {
      get {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("cbsize", AxHost.ActiveXInvokeKind.PropertyGet);
        }
        return this.ocx.cbsize;
      }
      set {
        if ((this.ocx == null)) {
          throw new AxHost.InvalidActiveXStateException("cbsize", AxHost.ActiveXInvokeKind.PropertySet);
        }
        this.ocx.cbsize = value;
      }
    }
    
    /// <summary>
    /// The event is raised only through RaiseOnConvertSuccess below. A notification that arrives
    /// with no handler attached is dropped.
    /// </summary>
    public event _DAcmcnvEvents_ConvertSuccessEventHandler ConvertSuccess;
    
    public event _DAcmcnvEvents_ConvertFailureEventHandler ConvertFailure;
    
    /// <summary>
    /// Passes nUID through unchanged and returns the converter's int result directly. Errors raised
    /// by the control are not caught or translated here.
    /// </summary>
    public virtual int Convert(int nUID) {
      if ((this.ocx == null)) {
        throw new AxHost.InvalidActiveXStateException("Convert", AxHost.ActiveXInvokeKind.MethodInvoke);
      }
      return this.ocx.Convert(nUID);
    }
    
    public virtual int GetFormat() {
      if ((this.ocx == null)) {
        throw new AxHost.InvalidActiveXStateException("GetFormat", AxHost.ActiveXInvokeKind.MethodInvoke);
      }
      return this.ocx.GetFormat();
    }
    
    /// <summary>
    /// Any exception while connecting the sink is swallowed, which leaves cookie null. Properties
    /// and methods still work afterwards, but no COM events then reach the multicaster, so
    /// ConvertSuccess and ConvertFailure stay silent.
    /// </summary>
    protected override void CreateSink() {
      // Create a new Sink to handle the events for the control.
      try {
        this.eventMulticaster = new AxAcmcnvEventMulticaster(this);
        this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(ACMCNVLib._DAcmcnvEvents));
      }
      catch (System.Exception) {
      }
    }
    
    /// <summary>
    /// When CreateSink failed, cookie is null and calling Disconnect on it throws. That exception
    /// is caught here, so detaching does not throw in that case.
    /// </summary>
    protected override void DetachSink() {
      // Detach the event sink.
      try {
        this.cookie.Disconnect();
      }
      catch (System.Exception) {
      }
    }
    
    /// <summary>
    /// Only the cast to _DAcmcnv is guarded. If GetOcx returns an object without that interface,
    /// the exception is swallowed and ocx stays null. Every member then throws
    /// InvalidActiveXStateException instead of failing later.
    /// </summary>
    protected override void AttachInterfaces() {
      // Attach to the control and get its interfaces.
      try {
        this.ocx = ((ACMCNVLib._DAcmcnv)(this.GetOcx()));
      }
      catch (System.Exception) {
      }
    }

    /// <summary>
    /// Hands sender and e to subscribers exactly as received and does nothing when no handler is
    /// attached. The internal access keeps raising of the event inside this assembly.
    /// </summary>
    internal void RaiseOnConvertSuccess(object sender, _DAcmcnvEvents_ConvertSuccessEvent e){
      if ((this.ConvertSuccess != null)) {
        this.ConvertSuccess(sender, e);
      }
    }
    
    /// <summary>
    /// Mirrors RaiseOnConvertSuccess for failures: the same pass-through of sender and e, and the
    /// same silence when nobody subscribed.
    /// </summary>
    internal void RaiseOnConvertFailure(object sender, _DAcmcnvEvents_ConvertFailureEvent e){
      if ((this.ConvertFailure != null)) {
        this.ConvertFailure(sender, e);
      }
    }
  }
  
  public delegate void _DAcmcnvEvents_ConvertSuccessEventHandler(object sender, _DAcmcnvEvents_ConvertSuccessEvent e);
  
  public delegate void _DAcmcnvEvents_ConvertFailureEventHandler(object sender, _DAcmcnvEvents_ConvertFailureEvent e);

  /// <summary>
  /// A plain data carrier whose constructor copies its three arguments into public mutable fields.
  /// A single instance is passed to every handler of a multicast event, so a change one handler
  /// makes to a field is seen by the handlers after it.
  /// </summary>
  public class _DAcmcnvEvents_ConvertSuccessEvent {
    
    public string source;

    public string destination;

    /// <summary>
    /// Carries the same int type as the argument of Convert. The class itself does not check or
    /// relate the value.
    /// </summary>
    public System.Int32 nUID;
    
    public _DAcmcnvEvents_ConvertSuccessEvent(string source, string destination, System.Int32 nUID) {
      this.source = source;
      this.destination = destination;
      this.nUID = nUID;
    }
  }
  
  /// <summary>
  /// Has the same shape as the success arguments plus reason. Its fields are equally mutable and
  /// are shared by all handlers of one ConvertFailure raise.
  /// </summary>
  public class _DAcmcnvEvents_ConvertFailureEvent {
    
    public string source;

    public string destination;

    /// <summary>
    /// A 16-bit code stored exactly as given. Nothing in this class limits its range or gives it a
    /// meaning, so handlers must interpret it against the converter control.
    /// </summary>
    public short reason;

    public System.Int32 nUID;
    
    /// <summary>
    /// Argument order is source, destination, reason, nUID. Callers that swap the two strings
    /// compile without error, because both are string.
    /// </summary>
    public _DAcmcnvEvents_ConvertFailureEvent(string source, string destination, short reason, System.Int32 nUID) {
      this.source = source;
      this.destination = destination;
      this.reason = reason;
      this.nUID = nUID;
    }
  }
}
