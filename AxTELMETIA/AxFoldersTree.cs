/*
 * Hosts an ActiveX folder-tree control in Windows Forms through AxHost and exposes its properties,
 * methods and events as ordinary .NET members. AttachInterfaces stores the created object's
 * IFoldersTree interface in ocx. CreateSink, which reads ocx, then hooks an event multicaster to
 * the control's IFoldersTreeEvents connection point, and DetachSink unhooks it again. Almost every
 * property and method forwards to ocx and throws InvalidActiveXStateException while ocx is null.
 * Font and Enabled instead fall back to the base Control. Events fired by the control reach
 * subscribers through the internal Raise methods, which the multicaster can call because it is
 * built with this instance.
 */
namespace AxTELMETIA {
    using System;
    using TELMETIA;
    using System.Runtime.InteropServices;
    using System.ComponentModel;
    using System.Windows.Forms;
    using System.Drawing;
    
    
    /// <summary>
    /// DesignTimeVisible lets the host appear in the designer toolbox and on forms. The class id
    /// given here is the same one passed to the base constructor below.
    /// </summary>
    [DesignTimeVisible(true)]
    [ClsidAttribute("{811c7d4b-03ab-40df-86a8-91aaaa09ec71}")]
    public class AxFoldersTree : AxHost {
        
        /// <summary>
        /// Typed handle to the live ActiveX object. It is null until AttachInterfaces succeeds, and
        /// stays null if the cast there fails, which makes every guarded member throw.
        /// </summary>
        private IFoldersTree ocx;
        
        /// <summary>
        /// Event sink registered with the control's connection point. It holds a reference back to
        /// this host, and each call to CreateSink replaces it.
        /// </summary>
        private AxFoldersTreeEventMulticaster eventMulticaster;
        
        /// <summary>
        /// Registration of eventMulticaster with the control's IFoldersTreeEvents connection point,
        /// which DetachSink disconnects. It stays null if CreateSink failed before the cookie was
        /// built.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        
        /// <summary>
        /// AxHost uses this class id string to create the ActiveX object when the control is
        /// created. The id has to match the ClsidAttribute on the class.
        /// </summary>
        public AxFoldersTree() : 
                base("811c7d4b-03ab-40df-86a8-91aaaa09ec71") {
        }

        /// <summary>
        /// Exposes the wrapped control's Visible under another name, since Control already defines
        /// Visible. Hidden serialization keeps the designer from generating code that reads this
        /// getter, which would throw while ocx is null. Browsable(false) also keeps it out of the
        /// property grid.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        [DispId(201)]
        public virtual bool CtlVisible {
            get {
                // This guard is shared by nearly every member. Before AttachInterfaces has set
                // ocx, or if it failed, the call throws InvalidActiveXStateException naming the
                // member and the kind of access (get, set or method call), rather than a
                // NullReferenceException.
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtlVisible", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Visible;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtlVisible", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Visible = value;
            }
        }
        
        [DispId(202)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool AutoScroll {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("AutoScroll", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AutoScroll;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("AutoScroll", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AutoScroll = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(203)]
        public virtual bool CtlAutoSize {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtlAutoSize", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AutoSize;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("CtlAutoSize", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AutoSize = value;
            }
        }
        
        [DispId(204)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual TELMETIA.TxActiveFormBorderStyle AxBorderStyle {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("AxBorderStyle", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AxBorderStyle;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("AxBorderStyle", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AxBorderStyle = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(-518)]
        public virtual string Caption {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Caption", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Caption;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Caption", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Caption = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(-501)]
        [ComAliasName("System.UInt32")]
        public virtual System.Drawing.Color Color {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Color", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                // OLE colours are laid out as 0x00BBGGRR, so a value of 0x000000FF from the
                // control comes back as pure red.
                return AxHost.GetColorFromOleColor(this.ocx.Color);
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Color", AxHost.ActiveXInvokeKind.PropertySet);
                }
                // Converted to OLE form before it is sent. For example, Color.Blue becomes
                // 0x00FF0000.
                this.ocx.Color = AxHost.GetOleColorFromColor(value);
            }
        }

        [DispId(-512)]
        [ComAliasName("stdole.IFontDisp")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(true)]
        public override System.Drawing.Font Font {
            get {
                // Unlike the guarded members, this getter never throws. Without a live control, or
                // while AxHost reports its properties as not valid, it returns the font stored on
                // the base Control.
                if (((this.ocx != null) 
                            && this.PropsValid())) {
                    return AxHost.GetFontFromIFont(this.ocx.get_Font());
                }
                return base.Font;
            }
            set {
                // The conversion runs before base.Font is assigned, so if it throws, neither the
                // base font nor the control is changed.
                stdole.IFontDisp font = ((stdole.IFontDisp)(AxHost.GetIFontFromFont(value)));
                // Storing the font on the base first keeps it when no control exists yet, so the
                // getter's fallback returns what was last set.
                base.Font = value;
                // With no control yet, only the base font is updated. The control receives nothing
                // until a later assignment.
                if ((this.ocx != null)) {
                    this.ocx.let_Font(font);
                }
            }
        }

        [DispId(205)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool KeyPreview {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("KeyPreview", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.KeyPreview;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("KeyPreview", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.KeyPreview = value;
            }
        }
        
        [DispId(206)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int PixelsPerInch {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("PixelsPerInch", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PixelsPerInch;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("PixelsPerInch", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PixelsPerInch = value;
            }
        }
        
        [DispId(207)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual TELMETIA.TxPrintScale PrintScale {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("PrintScale", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PrintScale;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("PrintScale", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PrintScale = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(208)]
        public virtual bool Scaled {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Scaled", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Scaled;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Scaled", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Scaled = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        [DispId(209)]
        public virtual bool Active {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Active", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Active;
            }
        }
        
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(210)]
        public virtual bool DropTarget {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DropTarget", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DropTarget;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DropTarget", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DropTarget = value;
            }
        }
        
        [Browsable(false)]
        [DispId(211)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string HelpFile {
            // The path string is forwarded without being checked for existence or format.
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("HelpFile", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HelpFile;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("HelpFile", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HelpFile = value;
            }
        }
        
        [DispId(212)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool ScreenSnap {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ScreenSnap", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ScreenSnap;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("ScreenSnap", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ScreenSnap = value;
            }
        }
        
        [DispId(213)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int SnapBuffer {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SnapBuffer", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SnapBuffer;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("SnapBuffer", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SnapBuffer = value;
            }
        }
        
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(214)]
        public virtual bool DoubleBuffered {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DoubleBuffered", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DoubleBuffered;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("DoubleBuffered", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DoubleBuffered = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(215)]
        [Browsable(false)]
        public virtual bool AlignDisabled {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("AlignDisabled", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AlignDisabled;
            }
        }
        
        [DispId(216)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual int VisibleDockClientCount {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("VisibleDockClientCount", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.VisibleDockClientCount;
            }
        }
        
        [DispId(-514)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public override bool Enabled {
            get {
                // Mirrors Font: reads the control only when it is live and its properties are
                // valid, and otherwise returns the base Control's value.
                if (((this.ocx != null) 
                            && this.PropsValid())) {
                    return this.ocx.Enabled;
                }
                return base.Enabled;
            }
            set {
                // The base is updated first and whatever the state of ocx, so the setting is kept
                // even when no control exists yet.
                base.Enabled = value;
                if ((this.ocx != null)) {
                    this.ocx.Enabled = value;
                }
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        [DispId(217)]
        public virtual TELMETIA.MailboxViewer Mailbox {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Mailbox", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Mailbox;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("Mailbox", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Mailbox = value;
            }
        }
        
        [DispId(218)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual TELMETIA.MessagesList MessagesList {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MessagesList", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MessagesList;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MessagesList", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MessagesList = value;
            }
        }
        
        [DispId(219)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int MailboxHandle {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MailboxHandle", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MailboxHandle;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("MailboxHandle", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MailboxHandle = value;
            }
        }
        
        [DispId(221)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public virtual TELMETIA.FoldersTree GetSelfInterface {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("GetSelfInterface", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.GetSelfInterface;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("GetSelfInterface", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.GetSelfInterface = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(222)]
        public virtual int FolderCount {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("FolderCount", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FolderCount;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("FolderCount", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FolderCount = value;
            }
        }
        
        [DispId(223)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int FolderIndex {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("FolderIndex", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FolderIndex;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("FolderIndex", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FolderIndex = value;
            }
        }
        
        [DispId(224)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual TELMETIA.FolderProp FolderProperties {
            get {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("FolderProperties", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FolderProperties;
            }
            set {
                if ((this.ocx == null)) {
                    throw new AxHost.InvalidActiveXStateException("FolderProperties", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FolderProperties = value;
            }
        }
        
        /// <summary>
        /// index is passed by reference so the control can replace the caller's object. Afterwards
        /// the caller sees whatever the control left in it.
        /// </summary>
        public virtual void GetFolderIndex(ref object index) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("GetFolderIndex", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.GetFolderIndex(ref index);
        }
        
        /// <summary>
        /// Runs entirely inside the control and returns nothing. It throws before the control is
        /// attached.
        /// </summary>
        public virtual void ShowFolderProp() {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("ShowFolderProp", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.ShowFolderProp();
        }
        
        /// <summary>
        /// The string reaches the control unchanged. Null, empty or duplicate names are not
        /// filtered here.
        /// </summary>
        public virtual void CreateFolder(string value) {
            if ((this.ocx == null)) {
                throw new AxHost.InvalidActiveXStateException("CreateFolder", AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.CreateFolder(value);
        }
        
        /// <summary>
        /// Client code subscribes to these events. Within this class each one is raised only by its
        /// matching Raise method below.
        /// </summary>
        public event System.EventHandler OnActivate;
        
        public event System.EventHandler OnClick;
        
        public event System.EventHandler OnCreate;
        
        public event System.EventHandler OnDblClick;
        
        public event System.EventHandler OnDestroy;
        
        public event System.EventHandler OnDeactivate;
        
        /// <summary>
        /// Uses a dedicated delegate whose argument type is IFoldersTreeEvents_OnKeyPressEvent
        /// rather than EventArgs, unlike the other events.
        /// </summary>
        public event IFoldersTreeEvents_OnKeyPressEventHandler OnKeyPress;
        
        public event System.EventHandler OnPaint;

        
        /// <summary>
        /// AxHost calls this to connect control events. Any failure is swallowed, so a broken
        /// connection shows up only as events that never fire.
        /// </summary>
        protected override void CreateSink() {
            try {
                // The multicaster is built with this host so that it can call the internal Raise
                // methods.
                this.eventMulticaster = new AxFoldersTreeEventMulticaster(this);
                // Registers the sink on the control's IFoldersTreeEvents connection point through
                // ocx. If ocx is null or registration fails, the exception is dropped and cookie
                // is left as it was.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(IFoldersTreeEvents));
            }
            catch (Exception) {
            }
        }
        
        /// <summary>
        /// AxHost calls this to stop receiving control events.
        /// </summary>
        protected override void DetachSink() {
            try {
                // If CreateSink never produced a cookie, this call throws and the catch absorbs
                // it. Detaching therefore completes quietly whether or not attaching worked.
                this.cookie.Disconnect();
            }
            catch (Exception) {
            }
        }
        
        /// <summary>
        /// AxHost calls this once the ActiveX object exists. Every guarded member depends on the
        /// ocx it sets.
        /// </summary>
        protected override void AttachInterfaces() {
            try {
                // The cast fails if the created object does not implement IFoldersTree. That
                // exception is swallowed, ocx stays null, and later member calls throw
                // InvalidActiveXStateException.
                this.ocx = ((IFoldersTree)(this.GetOcx()));
            }
            catch (Exception) {
            }
        }
        
        /// <summary>
        /// Does nothing when there are no subscribers. sender and e are passed on exactly as the
        /// sink supplies them, so handlers may not receive this host as sender.
        /// </summary>
        internal void RaiseOnOnActivate(object sender, System.EventArgs e) {
            if ((this.OnActivate != null)) {
                this.OnActivate(sender, e);
            }
        }
        
        /// <summary>
        /// Same null check and pass-through as RaiseOnOnActivate, for the click event.
        /// </summary>
        internal void RaiseOnOnClick(object sender, System.EventArgs e) {
            if ((this.OnClick != null)) {
                this.OnClick(sender, e);
            }
        }
        
        /// <summary>
        /// Forwards the control's create notification to OnCreate subscribers, if any are attached.
        /// </summary>
        internal void RaiseOnOnCreate(object sender, System.EventArgs e) {
            if ((this.OnCreate != null)) {
                this.OnCreate(sender, e);
            }
        }
        
        /// <summary>
        /// Forwards the control's double-click notification, with the same null check and
        /// pass-through.
        /// </summary>
        internal void RaiseOnOnDblClick(object sender, System.EventArgs e) {
            if ((this.OnDblClick != null)) {
                this.OnDblClick(sender, e);
            }
        }
        
        /// <summary>
        /// Forwards the control's destroy notification to OnDestroy subscribers.
        /// </summary>
        internal void RaiseOnOnDestroy(object sender, System.EventArgs e) {
            if ((this.OnDestroy != null)) {
                this.OnDestroy(sender, e);
            }
        }
        
        /// <summary>
        /// Forwards the control's deactivate notification to OnDeactivate subscribers.
        /// </summary>
        internal void RaiseOnOnDeactivate(object sender, System.EventArgs e) {
            if ((this.OnDeactivate != null)) {
                this.OnDeactivate(sender, e);
            }
        }
        
        /// <summary>
        /// The key-press argument object is handed on untouched, so any value a handler stores in
        /// it is the same object the sink holds.
        /// </summary>
        internal void RaiseOnOnKeyPress(object sender, IFoldersTreeEvents_OnKeyPressEvent e) {
            if ((this.OnKeyPress != null)) {
                this.OnKeyPress(sender, e);
            }
        }
        
        /// <summary>
        /// Forwards the control's paint notification. Nothing here draws or invalidates the host
        /// itself.
        /// </summary>
        internal void RaiseOnOnPaint(object sender, System.EventArgs e) {
            if ((this.OnPaint != null)) {
                this.OnPaint(sender, e);
            }
        }
    }
}
