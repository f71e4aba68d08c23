/*
 * Hosts a COM ActiveX control inside Windows Forms by deriving from AxHost and forwarding each
 * property and method to the control's IMailboxesList interface, which is held in the ocx field.
 * AxHost drives the lifecycle through three overrides: AttachInterfaces casts the created control
 * to that interface, CreateSink connects an event sink through a connection point, and DetachSink
 * disconnects it. Until ocx is set, every member other than Font and Enabled throws
 * InvalidActiveXStateException; those two fall back to the base Control values instead. Events
 * fired by the control are routed to the RaiseOnOn methods, which call the handler lists built by
 * the event accessors.
 */
namespace AxTELMETIA
{
	using System;
	using System.Drawing;
	using System.Windows.Forms;
	using System.ComponentModel;
	using System.Runtime.InteropServices;


	/// <summary>
	/// The class id in this attribute names the COM class that AxHost creates, and it must match
	/// the string passed to the base constructor below. DesignTimeVisible(true) lets the designer
	/// offer this wrapper as a component.
	/// </summary>
	[System.Windows.Forms.AxHost.ClsidAttribute("{216fc024-868b-498f-98ac-c6138c07c829}") , System.ComponentModel.DesignTimeVisible(true)]
	public  class AxMailboxViewer : System.Windows.Forms.AxHost
	{
		/// <summary>
		/// Typed interface to the live control. It stays null until AttachInterfaces succeeds, and
		/// every guarded member checks it before making a COM call.
		/// </summary>
		private TELMETIA.IMailboxesList ocx;
		
		/// <summary>
		/// Sink object created in CreateSink and built with a reference to this wrapper. It is the
		/// object handed to the connection point, so it must stay alive while events are wanted.
		/// </summary>
		private AxMailboxViewerEventMulticaster eventMulticaster;
		
		/// <summary>
		/// Connection handle returned when the sink is attached. DetachSink calls Disconnect on it
		/// to stop event delivery.
		/// </summary>
		private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;
		
		/// <summary>
		/// Passes the same class id as the attribute, without braces. AxHost uses it to instantiate
		/// the control when the host needs it, so no COM object exists yet when this constructor
		/// returns.
		/// </summary>
		public  AxMailboxViewer() : 
				base("216fc024-868b-498f-98ac-c6138c07c829")
		{
		}

		/// <summary>
		/// Reads and writes the control's own Visible property. It is separate from the inherited
		/// Control.Visible, so it never changes the wrapper's value. Browsable(false) hides it from
		/// the property grid, and Hidden keeps the designer from serializing it.
		/// </summary>
		[Browsable(false) , DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(201)]
		public virtual bool CtlVisible
		{
			get
			{
				// Each forwarding property follows the same guard: with no attached interface it
				// throws, tagging the failure as a PropertyGet or PropertySet so the message names
				// both the member and the kind of access.
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Visible;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlVisible", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Visible = value;
			}
		}

		/// <summary>
		/// Forwards straight to the control with no local copy. A value set here is lost if the
		/// control is recreated, unless the control persists it itself.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(202)]
		public virtual bool AutoScroll
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutoScroll", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.AutoScroll;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutoScroll", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.AutoScroll = value;
			}
		}

		/// <summary>
		/// Maps to the control's AutoSize. The separate name keeps it apart from the AutoSize the
		/// wrapper inherits from Control.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(203)]
		public virtual bool CtlAutoSize
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlAutoSize", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.AutoSize;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("CtlAutoSize", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.AutoSize = value;
			}
		}

		/// <summary>
		/// The enum value passes through unchanged, so any member of TxActiveFormBorderStyle
		/// reaches the control without validation here.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(204)]
		public virtual TELMETIA.TxActiveFormBorderStyle AxBorderStyle
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AxBorderStyle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.AxBorderStyle;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AxBorderStyle", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.AxBorderStyle = value;
			}
		}

		/// <summary>
		/// A negative DispId marks one of the stock OLE property ids rather than an id the control
		/// defines itself. The string is passed as is, and null or empty values are not filtered.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(- 518)]
		public virtual string Caption
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Caption", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Caption;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Caption", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Caption = value;
			}
		}

		/// <summary>
		/// The control stores colors as an OLE_COLOR unsigned integer, as the ComAliasName shows.
		/// Both accessors convert through AxHost helpers so callers only handle
		/// System.Drawing.Color.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(- 501) , ComAliasName("System.UInt32")]
		public virtual System.Drawing.Color Color
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Color", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return System.Windows.Forms.AxHost.GetColorFromOleColor(this.ocx.Color);
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Color", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Color = System.Windows.Forms.AxHost.GetOleColorFromColor(value);
			}
		}

		/// <summary>
		/// Overrides the Control font so a font set before the control exists is not lost. The
		/// getter reads from the control only when it is attached and its properties are valid;
		/// otherwise it returns the base value.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(- 512) , ComAliasName("stdole.IFontDisp") , Browsable(true)]
		public override System.Drawing.Font Font
		{
			get
			{
				// Both conditions must hold. PropsValid guards against reading while AxHost is not
				// yet able to serve control properties, and in that case the base font is
				// returned.
				if (this.ocx != null && this.PropsValid())
				{
					// The control returns an IFontDisp, which GetFontFromIFont turns into a
					// managed Font.
					return System.Windows.Forms.AxHost.GetFontFromIFont(this.ocx.get_Font());
				}
				return base.Font;
			}
			set
			{
				stdole.IFontDisp font;
				// The conversion runs before anything is stored, so a value that cannot be
				// converted fails before the base font changes.
				font = ((stdole.IFontDisp)System.Windows.Forms.AxHost.GetIFontFromFont(value));
				// The base font is stored first and kept even with no control attached, which lets
				// the getter's fallback return it later.
				base.Font = value;
				if (this.ocx != null)
				{
					// Pushes the converted font through the control's property-put accessor, but
					// only once the interface exists.
					this.ocx.let_Font(font);
				}
			}
		}

		/// <summary>
		/// Forwarded without change. The wrapper itself does no key filtering based on this flag.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(205)]
		public virtual bool KeyPreview
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("KeyPreview", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.KeyPreview;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("KeyPreview", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.KeyPreview = value;
			}
		}

		/// <summary>
		/// Any int is passed through, including zero or negative values. Range checking, if any, is
		/// left to the control.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(206)]
		public virtual int PixelsPerInch
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PixelsPerInch", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.PixelsPerInch;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PixelsPerInch", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.PixelsPerInch = value;
			}
		}

		/// <summary>
		/// Enum value forwarded unchanged in both directions.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(207)]
		public virtual TELMETIA.TxPrintScale PrintScale
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrintScale", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.PrintScale;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("PrintScale", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.PrintScale = value;
			}
		}

		/// <summary>
		/// Boolean passed straight to the control. Whether it affects scaling is decided inside the
		/// control.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(208)]
		public virtual bool Scaled
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Scaled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Scaled;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Scaled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.Scaled = value;
			}
		}

		/// <summary>
		/// Read-only, because the interface value is exposed without a setter, so assigning to it
		/// does not compile.
		/// </summary>
		[Browsable(false) , DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(209)]
		public virtual bool Active
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Active", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.Active;
			}
		}

		/// <summary>
		/// Hidden from the designer and not serialized. It only reads or writes the control's flag.
		/// </summary>
		[Browsable(false) , DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(210)]
		public virtual bool DropTarget
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DropTarget", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.DropTarget;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DropTarget", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.DropTarget = value;
			}
		}

		/// <summary>
		/// The path string is forwarded untouched; this wrapper never opens or checks the file.
		/// </summary>
		[Browsable(false) , DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(211)]
		public virtual string HelpFile
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HelpFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.HelpFile;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HelpFile", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.HelpFile = value;
			}
		}

		/// <summary>
		/// Paired with SnapBuffer below. Both are forwarded independently, so setting one never
		/// changes the other here.
		/// </summary>
		[Browsable(false) , DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(212)]
		public virtual bool ScreenSnap
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ScreenSnap", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.ScreenSnap;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ScreenSnap", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.ScreenSnap = value;
			}
		}

		/// <summary>
		/// An int passed through without range checks.
		/// </summary>
		[Browsable(false) , DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(213)]
		public virtual int SnapBuffer
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SnapBuffer", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.SnapBuffer;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SnapBuffer", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.SnapBuffer = value;
			}
		}

		/// <summary>
		/// A public property distinct from the protected Control.DoubleBuffered. Setting it changes
		/// only the control's flag, not the wrapper's own painting style.
		/// </summary>
		[Browsable(false) , DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(214)]
		public virtual bool DoubleBuffered
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DoubleBuffered", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.DoubleBuffered;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("DoubleBuffered", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.DoubleBuffered = value;
			}
		}

		/// <summary>
		/// Read-only view of a control flag; no setter exists.
		/// </summary>
		[Browsable(false) , DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(215)]
		public virtual bool AlignDisabled
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AlignDisabled", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.AlignDisabled;
			}
		}

		/// <summary>
		/// Read-only count from the control. The value is fetched on every read, never cached.
		/// </summary>
		[Browsable(false) , DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(216)]
		public virtual int VisibleDockClientCount
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("VisibleDockClientCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.VisibleDockClientCount;
			}
		}

		/// <summary>
		/// Overrides Enabled so the wrapper and the control agree. The getter prefers the control's
		/// value when it is attached with valid properties, and otherwise reports the base state.
		/// </summary>
		[Browsable(false) , DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(- 514)]
		public override bool Enabled
		{
			get
			{
				if (this.ocx != null && this.PropsValid())
				{
					return this.ocx.Enabled;
				}
				return base.Enabled;
			}
			set
			{
				// The base value is set first so the wrapper's enabled state is right even when no
				// control exists yet. The control is updated only if it is attached.
				base.Enabled = value;
				if (this.ocx != null)
				{
					this.ocx.Enabled = value;
				}
			}
		}

		/// <summary>
		/// Index is forwarded as given. Bounds against MailboxCount are not checked here, so an
		/// out-of-range index reaches the control unchanged.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(217)]
		public virtual int MailboxIndex
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MailboxIndex", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.MailboxIndex;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MailboxIndex", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.MailboxIndex = value;
			}
		}

		/// <summary>
		/// Name string forwarded both ways without trimming or null checks.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(219)]
		public virtual string MailboxName
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MailboxName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.MailboxName;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MailboxName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.MailboxName = value;
			}
		}

		/// <summary>
		/// Returns or assigns a COM object reference of type FoldersTree. The wrapper passes the
		/// reference along and does not track its lifetime.
		/// </summary>
		[Browsable(false) , DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(220)]
		public virtual TELMETIA.FoldersTree FolderTree
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FolderTree", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.FolderTree;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FolderTree", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.FolderTree = value;
			}
		}

		/// <summary>
		/// ShowName, ShowSize and ShowPath are three independent booleans, each forwarded on its
		/// own with the same guard.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(222)]
		public virtual bool ShowName
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.ShowName;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.ShowName = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(223)]
		public virtual bool ShowSize
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowSize", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.ShowSize;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowSize", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.ShowSize = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(224)]
		public virtual bool ShowPath
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowPath", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.ShowPath;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ShowPath", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.ShowPath = value;
			}
		}

		/// <summary>
		/// Forwarded flag; this wrapper attaches no design-time behavior to it.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(225)]
		public virtual bool EnableDesign
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnableDesign", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.EnableDesign;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("EnableDesign", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.EnableDesign = value;
			}
		}

		/// <summary>
		/// Despite its name this is a property. It returns or assigns the control's MailboxViewer
		/// interface and is hidden from the designer.
		/// </summary>
		[Browsable(false) , DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(228)]
		public virtual TELMETIA.MailboxViewer GetSelfInterface
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetSelfInterface", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.GetSelfInterface;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetSelfInterface", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.GetSelfInterface = value;
			}
		}

		/// <summary>
		/// Path string forwarded unchanged; no file system access happens in the wrapper.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(234)]
		public virtual string MailboxPath
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MailboxPath", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.MailboxPath;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MailboxPath", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.MailboxPath = value;
			}
		}

		/// <summary>
		/// An int, so any size the control reports is limited to the Int32 range at this boundary.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(235)]
		public virtual int MailboxSize
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MailboxSize", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.MailboxSize;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MailboxSize", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.MailboxSize = value;
			}
		}

		/// <summary>
		/// Flag forwarded to the control with no local effect.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(236)]
		public virtual bool AutosizeColumns
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutosizeColumns", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.AutosizeColumns;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AutosizeColumns", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.AutosizeColumns = value;
			}
		}

		/// <summary>
		/// The three Searching flags are independent booleans forwarded one by one. Their spellings
		/// match the interface members exactly and must stay that way for the calls to bind.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(237)]
		public virtual bool SearchingOutlookMailboxes
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SearchingOutlookMailboxes", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.SearchingOutlookMailboxes;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SearchingOutlookMailboxes", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.SearchingOutlookMailboxes = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(238)]
		public virtual bool SearchingOutlookExressMailboxes
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SearchingOutlookExressMailboxes", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.SearchingOutlookExressMailboxes;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SearchingOutlookExressMailboxes", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.SearchingOutlookExressMailboxes = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(239)]
		public virtual bool SearchingThunderbirdMailboxes
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SearchingThunderbirdMailboxes", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.SearchingThunderbirdMailboxes;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SearchingThunderbirdMailboxes", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.SearchingThunderbirdMailboxes = value;
			}
		}

		/// <summary>
		/// Forwarded flag. The wrapper adds no popup handling of its own.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(240)]
		public virtual bool ManualPopupMenu
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ManualPopupMenu", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.ManualPopupMenu;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ManualPopupMenu", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.ManualPopupMenu = value;
			}
		}

		/// <summary>
		/// Settable as well as readable, and forwarded as an int in both directions.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(241)]
		public virtual int TotalSize
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TotalSize", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.TotalSize;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("TotalSize", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.TotalSize = value;
			}
		}

		/// <summary>
		/// Writable here, and any int passes through. Whether assigning it changes the list is up
		/// to the control.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) , DispId(242)]
		public virtual int MailboxCount
		{
			get
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MailboxCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.MailboxCount;
			}
			set
			{
				if (this.ocx == null)
				{
					throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("MailboxCount", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.MailboxCount = value;
			}
		}

		/// <summary>
		/// Backing delegate for OnActivate. It is null while nobody subscribes, which is why the
		/// matching Raise method checks it first.
		/// </summary>
		private System.EventHandler OnOnActivateEvent;

		public event System.EventHandler OnActivate
		{
			// Synchronized locks on this instance for the add and remove accessors, so concurrent
			// subscriptions cannot overwrite each other's combined delegate.
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				// Combine with a null field returns the new handler alone, and adding the same
				// handler twice makes it run twice.
				OnOnActivateEvent = (System.EventHandler)System.Delegate.Combine(OnOnActivateEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				// Remove drops the last matching entry and leaves the list unchanged if the
				// handler is absent. Removing the only handler sets the field back to null.
				OnOnActivateEvent = (System.EventHandler)System.Delegate.Remove(OnOnActivateEvent, value);
			}
		}

		private System.EventHandler OnOnClickEvent;

		public event System.EventHandler OnClick
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				OnOnClickEvent = (System.EventHandler)System.Delegate.Combine(OnOnClickEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				OnOnClickEvent = (System.EventHandler)System.Delegate.Remove(OnOnClickEvent, value);
			}
		}

		private System.EventHandler OnOnCreateEvent;

		public event System.EventHandler OnCreate
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				OnOnCreateEvent = (System.EventHandler)System.Delegate.Combine(OnOnCreateEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				OnOnCreateEvent = (System.EventHandler)System.Delegate.Remove(OnOnCreateEvent, value);
			}
		}

		private System.EventHandler OnOnDblClickEvent;

		public event System.EventHandler OnDblClick
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				OnOnDblClickEvent = (System.EventHandler)System.Delegate.Combine(OnOnDblClickEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				OnOnDblClickEvent = (System.EventHandler)System.Delegate.Remove(OnOnDblClickEvent, value);
			}
		}

		private System.EventHandler OnOnDestroyEvent;

		public event System.EventHandler OnDestroy
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				OnOnDestroyEvent = (System.EventHandler)System.Delegate.Combine(OnOnDestroyEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				OnOnDestroyEvent = (System.EventHandler)System.Delegate.Remove(OnOnDestroyEvent, value);
			}
		}

		private System.EventHandler OnOnDeactivateEvent;

		public event System.EventHandler OnDeactivate
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				OnOnDeactivateEvent = (System.EventHandler)System.Delegate.Combine(OnOnDeactivateEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				OnOnDeactivateEvent = (System.EventHandler)System.Delegate.Remove(OnOnDeactivateEvent, value);
			}
		}

		/// <summary>
		/// Backing field for the key-press event. It uses its own delegate type so handlers receive
		/// the key data in a dedicated event-args class rather than plain EventArgs.
		/// </summary>
		private IMailboxesListEvents_OnKeyPressEventHandler OnOnKeyPressEvent;

		public event IMailboxesListEvents_OnKeyPressEventHandler OnKeyPress
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				OnOnKeyPressEvent = (IMailboxesListEvents_OnKeyPressEventHandler)System.Delegate.Combine(OnOnKeyPressEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				OnOnKeyPressEvent = (IMailboxesListEvents_OnKeyPressEventHandler)System.Delegate.Remove(OnOnKeyPressEvent, value);
			}
		}

		private System.EventHandler OnOnPaintEvent;

		public event System.EventHandler OnPaint
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				OnOnPaintEvent = (System.EventHandler)System.Delegate.Combine(OnOnPaintEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				OnOnPaintEvent = (System.EventHandler)System.Delegate.Remove(OnOnPaintEvent, value);
			}
		}

		private System.EventHandler OnOnMailboxChangeEvent;

		public event System.EventHandler OnMailboxChange
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				OnOnMailboxChangeEvent = (System.EventHandler)System.Delegate.Combine(OnOnMailboxChangeEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				OnOnMailboxChangeEvent = (System.EventHandler)System.Delegate.Remove(OnOnMailboxChangeEvent, value);
			}
		}

		private System.EventHandler OnOnListChangeEvent;

		public event System.EventHandler OnListChange
		{
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			add
			{
				OnOnListChangeEvent = (System.EventHandler)System.Delegate.Combine(OnOnListChangeEvent, value);
			}
			[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
			remove
			{
				OnOnListChangeEvent = (System.EventHandler)System.Delegate.Remove(OnOnListChangeEvent, value);
			}
		}

		/// <summary>
		/// The key string is forwarded unchanged. The MethodInvoke kind in the guard marks a failed
		/// method call rather than a property access.
		/// </summary>
		public virtual void SetRegistKey(string key)
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SetRegistKey", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.SetRegistKey(key);
		}

		/// <summary>
		/// Passes a single file name to the control. The wrapper does not check that the file
		/// exists or that the name is non-null.
		/// </summary>
		public virtual void AddMailbox(string fileName)
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AddMailbox", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AddMailbox(fileName);
		}

		/// <summary>
		/// The guard is the same as for properties. The call itself is a plain forward with no
		/// arguments and no return value.
		/// </summary>
		public virtual void OpenMailboxFolder()
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("OpenMailboxFolder", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.OpenMailboxFolder();
		}

		/// <summary>
		/// Forwarded without arguments, so any dialog shown comes from the control, not from
		/// Windows Forms.
		/// </summary>
		public virtual void AddMailboxDialog()
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("AddMailboxDialog", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.AddMailboxDialog();
		}

		/// <summary>
		/// Forwards the clear request. Any change notification would come back through OnListChange
		/// via the sink, if the control fires it.
		/// </summary>
		public virtual void ClearList()
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("ClearList", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.ClearList();
		}

		/// <summary>
		/// Forwarded call with no result; callers learn about found mailboxes through the
		/// properties or events, not through a return value.
		/// </summary>
		public virtual void GetAllMailboxes()
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetAllMailboxes", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.GetAllMailboxes();
		}

		/// <summary>
		/// This call and the two that follow are separate, parameterless forwards, each guarded
		/// against a missing interface.
		/// </summary>
		public virtual void GetOutlookMailboxes()
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetOutlookMailboxes", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.GetOutlookMailboxes();
		}

		public virtual void GetOEMailboxes()
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetOEMailboxes", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.GetOEMailboxes();
		}

		public virtual void GetThunderbirdMailboxes()
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetThunderbirdMailboxes", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.GetThunderbirdMailboxes();
		}

		/// <summary>
		/// The search path is forwarded as given, with no validation in the wrapper.
		/// </summary>
		public virtual void FindMailboxes(string path)
		{
			if (this.ocx == null)
			{
				throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("FindMailboxes", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.FindMailboxes(path);
		}

		/// <summary>
		/// Called by AxHost after the interfaces are attached. It wires the control's outgoing
		/// event interface to the sink so the Raise methods can be reached.
		/// </summary>
		protected override void CreateSink()
		{
			try
			{
				// The sink must exist before the cookie is created, because the cookie subscribes
				// this exact object.
				this.eventMulticaster = new AxMailboxViewerEventMulticaster(this);
				// If ocx is still null or the control does not offer this connection point, the
				// constructor throws. The exception is absorbed, the wrapper keeps working, and no
				// control events are delivered.
				this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(TELMETIA.IMailboxesListEvents));
			}
			catch (System.Exception)
			{
			}
		}

		/// <summary>
		/// Called by AxHost when the control is being torn down. It ends event delivery for the
		/// connection made in CreateSink.
		/// </summary>
		protected override void DetachSink()
		{
			try
			{
				// If CreateSink never produced a cookie, this throws and the exception is
				// absorbed, so detaching without attaching has no visible effect.
				this.cookie.Disconnect();
			}
			catch (System.Exception)
			{
			}
		}

		/// <summary>
		/// AxHost calls this once the underlying COM object exists. It is the only place where ocx
		/// is assigned.
		/// </summary>
		protected override void AttachInterfaces()
		{
			try
			{
				// If GetOcx fails or the object does not implement IMailboxesList, the exception
				// is absorbed and ocx stays null, so later guarded calls throw
				// InvalidActiveXStateException.
				this.ocx = (TELMETIA.IMailboxesList)this.GetOcx();
			}
			catch (System.Exception)
			{
			}
		}

		/// <summary>
		/// Internal entry point used to forward the control's activate event. The null check skips
		/// the call when no handler is subscribed, and sender and e pass through unchanged.
		/// </summary>
		internal void RaiseOnOnActivate(object sender, System.EventArgs e)
		{
			if (OnOnActivateEvent != null)
			{
				OnOnActivateEvent(sender, e);
			}
		}

		/// <summary>
		/// Same pattern as above: does nothing with no subscribers, otherwise calls every combined
		/// handler in subscription order.
		/// </summary>
		internal void RaiseOnOnClick(object sender, System.EventArgs e)
		{
			if (OnOnClickEvent != null)
			{
				OnOnClickEvent(sender, e);
			}
		}

		/// <summary>
		/// Forwards a create notification to subscribers, or does nothing when the list is empty.
		/// </summary>
		internal void RaiseOnOnCreate(object sender, System.EventArgs e)
		{
			if (OnOnCreateEvent != null)
			{
				OnOnCreateEvent(sender, e);
			}
		}

		/// <summary>
		/// Forwards double-click notifications; the arguments are passed along without inspection.
		/// </summary>
		internal void RaiseOnOnDblClick(object sender, System.EventArgs e)
		{
			if (OnOnDblClickEvent != null)
			{
				OnOnDblClickEvent(sender, e);
			}
		}

		/// <summary>
		/// Forwards the destroy notification. Handlers run synchronously on whichever thread calls
		/// this method.
		/// </summary>
		internal void RaiseOnOnDestroy(object sender, System.EventArgs e)
		{
			if (OnOnDestroyEvent != null)
			{
				OnOnDestroyEvent(sender, e);
			}
		}

		/// <summary>
		/// Forwards deactivate notifications with the same null check.
		/// </summary>
		internal void RaiseOnOnDeactivate(object sender, System.EventArgs e)
		{
			if (OnOnDeactivateEvent != null)
			{
				OnOnDeactivateEvent(sender, e);
			}
		}

		/// <summary>
		/// Key-press variant: the event-args object is passed through as received, so any key data
		/// it holds reaches handlers unchanged.
		/// </summary>
		internal void RaiseOnOnKeyPress(object sender, IMailboxesListEvents_OnKeyPressEvent e)
		{
			if (OnOnKeyPressEvent != null)
			{
				OnOnKeyPressEvent(sender, e);
			}
		}

		/// <summary>
		/// Forwards paint notifications. It is separate from the Control.Paint event, which this
		/// method never raises.
		/// </summary>
		internal void RaiseOnOnPaint(object sender, System.EventArgs e)
		{
			if (OnOnPaintEvent != null)
			{
				OnOnPaintEvent(sender, e);
			}
		}

		/// <summary>
		/// Forwards mailbox-change notifications; subscribers can then read properties such as
		/// MailboxIndex to see the new state.
		/// </summary>
		internal void RaiseOnOnMailboxChange(object sender, System.EventArgs e)
		{
			if (OnOnMailboxChangeEvent != null)
			{
				OnOnMailboxChangeEvent(sender, e);
			}
		}

		/// <summary>
		/// Last of the forwarders: calls the list-change handlers when any are subscribed.
		/// </summary>
		internal void RaiseOnOnListChange(object sender, System.EventArgs e)
		{
			if (OnOnListChangeEvent != null)
			{
				OnOnListChangeEvent(sender, e);
			}
		}
	}
}
