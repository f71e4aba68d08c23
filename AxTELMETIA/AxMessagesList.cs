/*
 * Hosts a COM ActiveX control inside a Windows Forms AxHost and exposes its properties and events
 * to .NET code. When AxHost runs AttachInterfaces, the hosted COM object is cast to
 * TELMETIA.IMessagesList and stored in ocx. Nearly every property reads and writes through ocx and
 * throws InvalidActiveXStateException while ocx is null; Font and Enabled instead fall back to the
 * base Control values. CreateSink registers an AxMessagesListEventMulticaster, built around this
 * instance, on the control's IMessagesListEvents connection point, and DetachSink disconnects it.
 * The internal RaiseOnOn methods then invoke whatever handlers were stored through the custom
 * event accessors.
 */
namespace AxTELMETIA
{
    using System;
    using System.ComponentModel;
    using System.Drawing;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;

    /// <summary>
    /// AxHost uses this class ID to find the COM class. It holds the same GUID that the constructor
    /// passes to the base class, so the two must be changed together.
    /// </summary>
    [AxHost.ClsidAttribute("{20E4EE42-996F-4C0E-867B-CBCEBAB280B5}")]
    [DesignTimeVisibleAttribute(true)]
    public class AxMessagesList : AxHost
    {
        /// <summary>
        /// Typed COM interface to the hosted control. It stays null until AttachInterfaces
        /// succeeds, and it is the shared object behind every forwarding property and behind the
        /// sink connection.
        /// </summary>
        private TELMETIA.IMessagesList ocx;
        /// <summary>
        /// Sink object handed to the connection point in CreateSink. It is constructed with this
        /// instance so it can reach the wrapper.
        /// </summary>
        private AxMessagesListEventMulticaster eventMulticaster;
        /// <summary>
        /// Handle for the connection-point registration. DetachSink disconnects through it, so it
        /// must outlive the sink's use.
        /// </summary>
        private AxHost.ConnectionPointCookie cookie;
        /// <summary>
        /// Each delegate field holds the combined invocation list for one event. Null means the
        /// event has no subscribers, and the matching Raise method then does nothing.
        /// </summary>
        private EventHandler onActivateEvent;
        private EventHandler onClickEvent;
        private EventHandler onCreateEvent;
        private EventHandler onDblClickEvent;
        private EventHandler onDestroyEvent;
        private EventHandler onDeactivateEvent;
        /// <summary>
        /// Key-press handlers use their own delegate type because they receive an
        /// IMessagesListEvents_OnKeyPressEvent argument instead of EventArgs.
        /// </summary>
        private IMessagesListEvents_OnKeyPressEventHandler onKeyPressEvent;
        private EventHandler onPaintEvent;

        /// <summary>
        /// The class ID string tells AxHost which COM class to create when the control is
        /// instantiated.
        /// </summary>
        public AxMessagesList() 
            : base("20E4EE42-996F-4C0E-867B-CBCEBAB280B5")
        {
        }

        /// <summary>
        /// Maps to the ActiveX control's own Visible property, which is separate from the host's
        /// Control.Visible. It is hidden from the property grid and from designer serialization, so
        /// the designer never generates code that would touch it before ocx exists.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(201)]
        [Browsable(false)]
        public virtual bool CtlVisible
        {
            get
            {
                // Every ocx-backed accessor begins with this guard. The exception names the
                // property and whether a get or a set was attempted, so the call fails before
                // reaching a null reference.
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CtlVisible", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Visible;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CtlVisible", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Visible = value;
            }
        }
        
        /// <summary>
        /// The value is passed to the control unchanged and read back from it; this wrapper keeps
        /// no copy of its own.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(202)]
        public virtual bool AutoScroll
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("AutoScroll", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AutoScroll;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("AutoScroll", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AutoScroll = value;
            }
        }
        
        /// <summary>
        /// Targets the control's AutoSize, not the host's Control.AutoSize, so changing it does not
        /// resize the host through Windows Forms layout.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(203)]
        public virtual bool CtlAutoSize
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CtlAutoSize", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AutoSize;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("CtlAutoSize", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AutoSize = value;
            }
        }
        
        /// <summary>
        /// Carries the type library's TxActiveFormBorderStyle enum straight through, with no
        /// conversion or range check.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(204)]
        public virtual TELMETIA.TxActiveFormBorderStyle AxBorderStyle
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("AxBorderStyle", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AxBorderStyle;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("AxBorderStyle", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.AxBorderStyle = value;
            }
        }
        
        /// <summary>
        /// Negative DispIds are OLE stock-property IDs, so hosts that bind by DispId reach this
        /// member through the standard ID.
        /// </summary>
        [DispId(-518)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual string Caption
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Caption", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Caption;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Caption", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Caption = value;
            }
        }
        
        /// <summary>
        /// The control stores colors as a 32-bit OLE color, and AxHost converts in both directions.
        /// For example, Color.FromArgb(255, 0, 0) is sent as 255, because red sits in the low byte,
        /// and Color.FromArgb(0, 0, 255) is sent as 16711680.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(-501)]
        [ComAliasName("System.UInt32")]
        public virtual System.Drawing.Color Color
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Color", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return AxHost.GetColorFromOleColor(this.ocx.Color);
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Color", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Color = AxHost.GetOleColorFromColor(value);
            }
        }
        
        /// <summary>
        /// Unlike most properties, Font works before the control exists. The getter asks the
        /// control only when ocx is set and PropsValid() is true; otherwise it returns the host's
        /// base.Font.
        /// </summary>
        [Browsable(true)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(-512)]
        [ComAliasName("stdole.IFontDisp")]
        public override System.Drawing.Font Font
        {
            get
            {
                if (((this.ocx != null) 
                            && this.PropsValid()))
                {
                    // The control's IFontDisp is converted into a System.Drawing.Font on every
                    // read, so each get builds a new Font from the control's current state.
                    return AxHost.GetFontFromIFont(this.ocx.get_Font());
                }
                return base.Font;
            }
            set
            {
                // The conversion runs even when ocx is null. In that case only base.Font keeps the
                // new value.
                stdole.IFontDisp oleFont = ((stdole.IFontDisp)(AxHost.GetIFontFromFont(value)));
                // Updating base.Font first keeps the host's own font in step, so the getter's
                // fallback returns what was last set.
                base.Font = value;
                if ((this.ocx != null))
                {
                    // let_Font is the interop method for the interface's property put of Font. It
                    // receives the converted OLE font, not the managed Font.
                    this.ocx.let_Font(oleFont);
                }
            }
        }
        
        [DispId(205)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool KeyPreview
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("KeyPreview", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.KeyPreview;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("KeyPreview", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.KeyPreview = value;
            }
        }
        
        /// <summary>
        /// No range check happens here. Any int, including zero or a negative value, is passed to
        /// the control as given.
        /// </summary>
        [DispId(206)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int PixelsPerInch
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PixelsPerInch", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PixelsPerInch;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PixelsPerInch", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PixelsPerInch = value;
            }
        }
        
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(207)]
        public virtual TELMETIA.TxPrintScale PrintScale
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PrintScale", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.PrintScale;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("PrintScale", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.PrintScale = value;
            }
        }
        
        /// <summary>
        /// Another plain pass-through; the wrapper adds no check of its own.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(208)]
        public virtual bool Scaled
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Scaled", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Scaled;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Scaled", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Scaled = value;
            }
        }
        
        /// <summary>
        /// Read-only: the interface is only read here, so assigning this property does not compile.
        /// </summary>
        [DispId(209)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool Active
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("Active", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Active;
            }
        }
        
        /// <summary>
        /// Hidden from the property grid and from serialization, but still settable at run time
        /// once ocx exists.
        /// </summary>
        [DispId(210)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool DropTarget
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DropTarget", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DropTarget;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DropTarget", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DropTarget = value;
            }
        }
        
        /// <summary>
        /// The string is forwarded as given; the wrapper does not check the path or whether the
        /// file exists.
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(211)]
        public virtual string HelpFile
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("HelpFile", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HelpFile;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("HelpFile", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HelpFile = value;
            }
        }
        
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(212)]
        public virtual bool ScreenSnap
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ScreenSnap", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.ScreenSnap;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("ScreenSnap", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.ScreenSnap = value;
            }
        }
        
        /// <summary>
        /// An int forwarded without validation, like the other numeric properties.
        /// </summary>
        [DispId(213)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int SnapBuffer
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SnapBuffer", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SnapBuffer;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("SnapBuffer", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SnapBuffer = value;
            }
        }
        
        [DispId(214)]
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual bool DoubleBuffered
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DoubleBuffered", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.DoubleBuffered;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("DoubleBuffered", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.DoubleBuffered = value;
            }
        }
        
        /// <summary>
        /// Read-only status reported by the control, with no setter on the wrapper.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(215)]
        [Browsable(false)]
        public virtual bool AlignDisabled
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("AlignDisabled", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.AlignDisabled;
            }
        }
        
        /// <summary>
        /// Read-only count reported by the control. Each read queries the control again, because
        /// the wrapper stores no copy.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(216)]
        [Browsable(false)]
        public virtual int VisibleDockClientCount
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("VisibleDockClientCount", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.VisibleDockClientCount;
            }
        }
        
        /// <summary>
        /// Enabled combines host state and control state. The getter prefers the control's value
        /// when ocx is set and PropsValid() is true, and otherwise falls back to base.Enabled.
        /// </summary>
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(-514)]
        public override bool Enabled
        {
            get
            {
                if (((this.ocx != null) 
                            && this.PropsValid()))
                {
                    return this.ocx.Enabled;
                }
                return base.Enabled;
            }
            set
            {
                // The host is updated before the control, so base.Enabled already holds the value
                // if ocx is still null. If ocx is null, only the host changes.
                base.Enabled = value;
                if ((this.ocx != null))
                {
                    this.ocx.Enabled = value;
                }
            }
        }
        
        /// <summary>
        /// Returns or assigns a TELMETIA.FoldersTree object through the control. The wrapper does
        /// not hold the object itself; the control decides what a set does with it.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(217)]
        [Browsable(false)]
        public virtual TELMETIA.FoldersTree FoldersTree
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FoldersTree", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FoldersTree;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FoldersTree", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FoldersTree = value;
            }
        }
        
        /// <summary>
        /// Same pattern as FoldersTree, for a TELMETIA.MessageBrowser object.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [DispId(218)]
        [Browsable(false)]
        public virtual TELMETIA.MessageBrowser MessageBrowser
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MessageBrowser", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MessageBrowser;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MessageBrowser", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MessageBrowser = value;
            }
        }
        
        /// <summary>
        /// An int handle forwarded unchanged in both directions; no range check happens in this
        /// wrapper.
        /// </summary>
        [DispId(219)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int MailboxHandle
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MailboxHandle", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MailboxHandle;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MailboxHandle", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MailboxHandle = value;
            }
        }
        
        /// <summary>
        /// Forwarded as given. The wrapper does not compare FolderIndex with any count, so
        /// out-of-range values reach the control.
        /// </summary>
        [DispId(220)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int FolderIndex
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FolderIndex", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.FolderIndex;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("FolderIndex", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.FolderIndex = value;
            }
        }
        
        /// <summary>
        /// Forwarded as given, with no bounds check against any list size in this wrapper.
        /// </summary>
        [DispId(221)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public virtual int MessageIndex
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MessageIndex", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.MessageIndex;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("MessageIndex", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.MessageIndex = value;
            }
        }
        
        /// <summary>
        /// Exposes the control's TELMETIA.MessagesList object through a property with both a getter
        /// and a setter; each call goes straight to ocx.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        [DispId(222)]
        public virtual TELMETIA.MessagesList GetSelfInterface
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("GetSelfInterface", AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.GetSelfInterface;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new AxHost.InvalidActiveXStateException("GetSelfInterface", AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.GetSelfInterface = value;
            }
        }
        
        /// <summary>
        /// Declared with new, so any inherited member of this name is hidden when code uses this
        /// type. Handlers are kept in onActivateEvent and run only when RaiseOnOnActivate is
        /// called.
        /// </summary>
        public new event EventHandler OnActivate
        {
            // Synchronized locks the instance around add and remove. Without it, two threads could
            // both read the field, combine, and write, losing one subscription.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                // Combine with a null field returns the handler itself; otherwise it returns a new
                // list with the handler at the end. For example, adding A and then B gives the
                // list A, B.
                onActivateEvent = ((EventHandler)(System.Delegate.Combine(onActivateEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                // Remove takes out the last matching entry; removing a handler that is not present
                // leaves the list unchanged. Removing the only remaining handler sets the field to
                // null.
                onActivateEvent = ((EventHandler)(System.Delegate.Remove(onActivateEvent, value)));
            }
        }
        
        /// <summary>
        /// Follows the same add/remove pattern as OnActivate. With new, this event hides inherited
        /// members named OnClick, such as Control's protected method.
        /// </summary>
        public new event EventHandler OnClick
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                onClickEvent = ((EventHandler)(System.Delegate.Combine(onClickEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                onClickEvent = ((EventHandler)(System.Delegate.Remove(onClickEvent, value)));
            }
        }
        
        public new event EventHandler OnCreate
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                onCreateEvent = ((EventHandler)(System.Delegate.Combine(onCreateEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                onCreateEvent = ((EventHandler)(System.Delegate.Remove(onCreateEvent, value)));
            }
        }
        
        /// <summary>
        /// Stored separately from the host's DoubleClick event, so handlers attached here are not
        /// called by Control's own double-click handling.
        /// </summary>
        public new event EventHandler OnDblClick
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                onDblClickEvent = ((EventHandler)(System.Delegate.Combine(onDblClickEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                onDblClickEvent = ((EventHandler)(System.Delegate.Remove(onDblClickEvent, value)));
            }
        }
        
        public new event EventHandler OnDestroy
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                onDestroyEvent = ((EventHandler)(System.Delegate.Combine(onDestroyEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                onDestroyEvent = ((EventHandler)(System.Delegate.Remove(onDestroyEvent, value)));
            }
        }
        
        public new event EventHandler OnDeactivate
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                onDeactivateEvent = ((EventHandler)(System.Delegate.Combine(onDeactivateEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                onDeactivateEvent = ((EventHandler)(System.Delegate.Remove(onDeactivateEvent, value)));
            }
        }
        
        /// <summary>
        /// Same locking and combine/remove pattern, but typed with
        /// IMessagesListEvents_OnKeyPressEventHandler so handlers receive the key-press event
        /// object.
        /// </summary>
        public new event IMessagesListEvents_OnKeyPressEventHandler OnKeyPress
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                onKeyPressEvent = ((IMessagesListEvents_OnKeyPressEventHandler)(System.Delegate.Combine(onKeyPressEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                onKeyPressEvent = ((IMessagesListEvents_OnKeyPressEventHandler)(System.Delegate.Remove(onKeyPressEvent, value)));
            }
        }
        
        /// <summary>
        /// Hides Control's protected OnPaint method by name. Its handlers are stored here, not on
        /// Control.Paint.
        /// </summary>
        public new event EventHandler OnPaint
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                onPaintEvent = ((EventHandler)(System.Delegate.Combine(onPaintEvent, value)));
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                onPaintEvent = ((EventHandler)(System.Delegate.Remove(onPaintEvent, value)));
            }
        }
        
        /// <summary>
        /// AxHost calls this override to connect COM events. It needs ocx to be set, because the
        /// cookie registers on that object.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                // The multicaster is created with this instance so that events from the control
                // can reach the wrapper's Raise methods.
                this.eventMulticaster = new AxMessagesListEventMulticaster(this);
                // Registers the multicaster as a sink for the IMessagesListEvents interface on the
                // control. If this throws, the exception is caught, no cookie is stored, and
                // subscribed handlers never receive control events.
                this.cookie = new AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(TELMETIA.IMessagesListEvents));
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// AxHost calls this override to unregister the sink, so the control stops calling the
        /// multicaster.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                // Any exception here is caught and ignored, including when cookie was never
                // assigned because CreateSink failed.
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// AxHost calls this override to bind the typed interface to the COM object it created.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                // The cast asks the COM object for IMessagesList. If it throws, the exception is
                // caught and ocx keeps its earlier value, which is null on first attach, so the
                // guarded properties then throw InvalidActiveXStateException.
                this.ocx = ((TELMETIA.IMessagesList)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }
        
        /// <summary>
        /// Runs the stored handlers in the order they were added, passing sender and e through
        /// unchanged. Each Raise method is internal so sink code in this assembly can forward
        /// calls. With no subscribers it returns without effect, and an exception from a handler
        /// stops later handlers and propagates to the caller.
        /// </summary>
        internal void RaiseOnOnActivate(object sender, EventArgs e)
        {
            if ((this.onActivateEvent != null))
            {
                this.onActivateEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnClick(object sender, EventArgs e)
        {
            if ((this.onClickEvent != null))
            {
                this.onClickEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnCreate(object sender, EventArgs e)
        {
            if ((this.onCreateEvent != null))
            {
                this.onCreateEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnDblClick(object sender, EventArgs e)
        {
            if ((this.onDblClickEvent != null))
            {
                this.onDblClickEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnDestroy(object sender, EventArgs e)
        {
            if ((this.onDestroyEvent != null))
            {
                this.onDestroyEvent(sender, e);
            }
        }
        
        internal void RaiseOnOnDeactivate(object sender, EventArgs e)
        {
            if ((this.onDeactivateEvent != null))
            {
                this.onDeactivateEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Passes the control's key-press event object to each handler in turn, so changes one
        /// handler makes to that object are visible to the handlers after it.
        /// </summary>
        internal void RaiseOnOnKeyPress(object sender, IMessagesListEvents_OnKeyPressEvent e)
        {
            if ((this.onKeyPressEvent != null))
            {
                this.onKeyPressEvent(sender, e);
            }
        }
        
        /// <summary>
        /// Invokes only handlers attached through this class's OnPaint event; it does not raise the
        /// host's Control.Paint event.
        /// </summary>
        internal void RaiseOnOnPaint(object sender, EventArgs e)
        {
            if ((this.onPaintEvent != null))
            {
                this.onPaintEvent(sender, e);
            }
        }
    }
}
