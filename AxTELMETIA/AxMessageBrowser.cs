/*
 * Hosts a COM ActiveX control inside Windows Forms and exposes its properties and events as .NET
 * members. The AxHost base creates the control from the class id and calls AttachInterfaces, which
 * stores the typed interface in ocx. CreateSink then connects a multicaster object to the
 * control's IMessageBrowserEvents connection point and keeps the cookie, so DetachSink can
 * disconnect it later. CreateSink uses ocx, so it depends on AttachInterfaces having run first.
 * Property accessors forward straight to ocx, while Font and Enabled also keep the base control's
 * value so they work before the control exists. The internal RaiseOnOn methods fire the public
 * events.
 */
using System;
using System.Runtime.InteropServices;
using System.ComponentModel;
using System.Drawing.Design;
using System.Drawing;

using System.Windows.Forms;
using AxTELMETIA;
using TELMETIA;

namespace AxTELMETIA
{

	/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser"]/*' />
	[DesignTimeVisible(true)]
	[AxHost.ClsidAttribute("{120edfd6-9014-4418-8565-866016828285}")]
	public class AxMessageBrowser : System.Windows.Forms.AxHost
	{
		/// <summary>
		/// Typed interface to the hosted control. It is null until AttachInterfaces succeeds, and
		/// it stays null if the cast there fails.
		/// </summary>
		private TELMETIA.IMessageBrowser ocx = null;
	    
		/// <summary>
		/// Sink object created in CreateSink with this host, and registered with the control's
		/// IMessageBrowserEvents connection point.
		/// </summary>
		private AxMessageBrowserEventMulticaster eventMulticaster = null;
		/// <summary>
		/// Handle for that connection, used by DetachSink to disconnect. It stays null if
		/// CreateSink failed before the cookie was built.
		/// </summary>
		private AxHost.ConnectionPointCookie cookie = null;
	    
		/// <summary>
		/// The string passed to the base is the same class id as in the ClsidAttribute, and AxHost
		/// uses it to create the ActiveX object.
		/// </summary>
		public AxMessageBrowser() : base("120edfd6-9014-4418-8565-866016828285")
		{}
		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.CtlVisible"]/*' />
		[DispId(201)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual System.Boolean CtlVisible
		{
			get
			{
				// All properties except Font and Enabled use this guard. While ocx is null, any
				// get or set throws InvalidActiveXStateException, naming the property and whether
				// a get or a set was attempted.
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("CtlVisible", AxHost.ActiveXInvokeKind.PropertyGet);
				// The wrapper names are CtlVisible and CtlAutoSize because the base Control
				// already has Visible and AutoSize members. A wrapper with the same name would
				// hide them.
				return ocx.Visible;
			}
			
			set
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("CtlVisible", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Visible = value;
			}
			
		}

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.AutoScroll"]/*' />
		[DispId(202)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual System.Boolean AutoScroll
		{
			get
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("AutoScroll", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.AutoScroll;
			}
			
			set
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("AutoScroll", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.AutoScroll = value;
			}
			
		}

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.CtlAutoSize"]/*' />
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(203)]
		public virtual System.Boolean CtlAutoSize
		{
			get
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("CtlAutoSize", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.AutoSize;
			}
			
			set
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("CtlAutoSize", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.AutoSize = value;
			}
			
		}
			

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.AxBorderStyle"]/*' />
		[DispId(204)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual TELMETIA.TxActiveFormBorderStyle AxBorderStyle
		{
			get
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("AxBorderStyle", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.AxBorderStyle;
			}
			
			set
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("AxBorderStyle", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.AxBorderStyle = value;
			}
			
		}

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.Caption"]/*' />
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(-518)]
		public virtual System.String Caption
		{
			get
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("Caption", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Caption;
			}
			
			set
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("Caption", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Caption = value;
			}
			
		}

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.Color"]/*' />
		[DispId(-501)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[ComAliasName("System.UInt32")]
		public virtual System.Drawing.Color Color
		{
			get
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("Color", AxHost.ActiveXInvokeKind.PropertyGet);
				// The control stores colors as OLE color values, which the ComAliasName marks as
				// UInt32. AxHost's helpers convert between these and System.Drawing.Color on every
				// get and set.
				return GetColorFromOleColor(ocx.Color);
			}
			
			set
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("Color", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Color = GetOleColorFromColor(value);
			}
			
		}

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.Font"]/*' />
		[DispId(-512)]
		[Browsable(true)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[ComAliasName("stdole.IFontDisp")]
		public override System.Drawing.Font Font
		{
			get
			{
				// The control's font is read only when ocx exists and PropsValid() holds.
				// Otherwise the font kept by the base control is returned.
				if ((ocx != null) && PropsValid()) {
					return GetFontFromIFont(ocx.get_Font());
				}
				return base.Font;
			}
			set
			{
				// The font is converted to an IFontDisp up front. The base control always keeps
				// the new value, and the converted font is pushed to the control only once ocx
				// exists.
				stdole.IFontDisp pFontDisp = (stdole.IFontDisp) GetIFontFromFont(value);
				base.Font = value;
				if (ocx != null) {
					ocx.let_Font(pFontDisp);
				}
			}
		}

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.KeyPreview"]/*' />
		[DispId(205)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual System.Boolean KeyPreview
		{
			get
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("KeyPreview", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.KeyPreview;
			}
			
			set
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("KeyPreview", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.KeyPreview = value;
			}
			
		}

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.PixelsPerInch"]/*' />
		[DispId(206)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual System.Int32 PixelsPerInch
		{
			get
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("PixelsPerInch", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.PixelsPerInch;
			}
			
			set
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("PixelsPerInch", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.PixelsPerInch = value;
			}
			
		}

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.PrintScale"]/*' />
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(207)]
		public virtual TELMETIA.TxPrintScale PrintScale
		{
			get
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("PrintScale", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.PrintScale;
			}
			
			set
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("PrintScale", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.PrintScale = value;
			}
			
		}

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.Scaled"]/*' />
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(208)]
		public virtual System.Boolean Scaled
		{
			get
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("Scaled", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.Scaled;
			}
			
			set
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("Scaled", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.Scaled = value;
			}
			
		}

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.Active"]/*' />
		[DispId(209)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual System.Boolean Active
		{
			get
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("Active", AxHost.ActiveXInvokeKind.PropertyGet);
				// Get-only wrapper. AlignDisabled and VisibleDockClientCount are also read-only,
				// so assigning any of the three from .NET does not compile.
				return ocx.Active;
			}
			
			
		}

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.DropTarget"]/*' />
		[DispId(210)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual System.Boolean DropTarget
		{
			get
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("DropTarget", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.DropTarget;
			}
			
			set
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("DropTarget", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.DropTarget = value;
			}
			
		}

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.HelpFile"]/*' />
		[DispId(211)]
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual System.String HelpFile
		{
			get
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("HelpFile", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.HelpFile;
			}
			
			set
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("HelpFile", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.HelpFile = value;
			}
			
		}

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.ScreenSnap"]/*' />
		[DispId(212)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public virtual System.Boolean ScreenSnap
		{
			get
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("ScreenSnap", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.ScreenSnap;
			}
			
			set
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("ScreenSnap", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.ScreenSnap = value;
			}
			
		}

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.SnapBuffer"]/*' />
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		[DispId(213)]
		public virtual System.Int32 SnapBuffer
		{
			get
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("SnapBuffer", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.SnapBuffer;
			}
			
			set
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("SnapBuffer", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.SnapBuffer = value;
			}
			
		}

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.DoubleBuffered"]/*' />
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(214)]
		[Browsable(false)]
		public virtual System.Boolean DoubleBuffered
		{
			get
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("DoubleBuffered", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.DoubleBuffered;
			}
			
			set
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("DoubleBuffered", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.DoubleBuffered = value;
			}
			
		}

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.AlignDisabled"]/*' />
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(215)]
		[Browsable(false)]
		public virtual System.Boolean AlignDisabled
		{
			get
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("AlignDisabled", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.AlignDisabled;
			}
			
			
		}

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.VisibleDockClientCount"]/*' />
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(216)]
		[Browsable(false)]
		public virtual System.Int32 VisibleDockClientCount
		{
			get
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("VisibleDockClientCount", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.VisibleDockClientCount;
			}
			
			
		}

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.Enabled"]/*' />
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(-514)]
		public override System.Boolean Enabled
		{
			get
			{
				// As with Font, the control's own state is used only when it exists and its
				// properties are valid; otherwise the base control's Enabled value is used.
				if ((ocx != null) && PropsValid()) {
					return ocx.Enabled;
				}
				return base.Enabled;
			}
			set
			{
				// The base value is updated first, so the setting is kept even when ocx is null.
				// It reaches the control only once ocx exists.
				base.Enabled = value;
				if (ocx != null) {
					ocx.Enabled = value;
				}
			}
		}

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.MessagesList"]/*' />
		[DispId(217)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public virtual TELMETIA.MessagesList MessagesList
		{
			get
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("MessagesList", AxHost.ActiveXInvokeKind.PropertyGet);
				// Returns the control's MessagesList object as the interop type. The setter hands
				// a different list object to the control.
				return ocx.MessagesList;
			}
			
			set
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("MessagesList", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.MessagesList = value;
			}
			
		}


		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.ShowHTML"]/*' />
		[DispId(218)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual System.Boolean ShowHTML
		{
			get
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("ShowHTML", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.ShowHTML;
			}
			
			set
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("ShowHTML", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.ShowHTML = value;
			}
			
		}

		/// <include file='doc\AxMessageBrowser.uex' path='docs/doc[@for="AxMessageBrowser.ShowAttach"]/*' />
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[DispId(219)]
		public virtual System.Boolean ShowAttach
		{
			get
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("ShowAttach", AxHost.ActiveXInvokeKind.PropertyGet);
				return ocx.ShowAttach;
			}
			
			set
			{
				if (ocx == null) 
					throw new AxHost.InvalidActiveXStateException("ShowAttach", AxHost.ActiveXInvokeKind.PropertySet);
				ocx.ShowAttach = value;
			}
			
		}


		/// <summary>
		/// These events are fired only through the internal RaiseOnOn methods below. Every one
		/// passes plain EventArgs except OnKeyPress.
		/// </summary>
		public event System.EventHandler OnActivate;
		public event System.EventHandler OnClick;
		public event System.EventHandler OnCreate;
		public event System.EventHandler OnDblClick;
		public event System.EventHandler OnDestroy;
		public event System.EventHandler OnDeactivate;
		/// <summary>
		/// Handlers receive the pressed key as the short field of an
		/// IMessageBrowserEvents_OnKeyPressEvent.
		/// </summary>
		public event IMessageBrowserEvents_OnKeyPressEventHandler OnKeyPress;
		public event System.EventHandler OnPaint;


		/// <summary>
		/// Any exception in either step is caught and dropped. Events then stay unconnected, and
		/// cookie may remain null.
		/// </summary>
		protected override void  CreateSink()
		{
			try 
			{
				eventMulticaster = new AxMessageBrowserEventMulticaster(this);
				// The interface type selects which outgoing interface of ocx the multicaster is
				// connected to. If ocx is still null, building the cookie fails and the exception
				// is swallowed above.
				cookie = new AxHost.ConnectionPointCookie(ocx, eventMulticaster, typeof(TELMETIA.IMessageBrowserEvents));
			}
			catch (System.Exception)
			{
			}
		}

		/// <summary>
		/// Disconnects the sink through the stored cookie. If CreateSink never produced a cookie,
		/// the resulting exception is caught here.
		/// </summary>
		protected override void  DetachSink()
		{
			try 
			{
				cookie.Disconnect();
			}
			catch (System.Exception)
			{
			}
		}

		protected override void  AttachInterfaces()
		{
			try 
			{
				// GetOcx returns the underlying ActiveX object. If it does not implement
				// IMessageBrowser, the cast throws and the catch leaves ocx null. Every guarded
				// property then throws InvalidActiveXStateException.
				ocx = (TELMETIA.IMessageBrowser) GetOcx();

			}
			catch (System.Exception)
			{
			}
		}


		/// <summary>
		/// Passes the sender and args through unchanged to OnActivate subscribers. When there are
		/// none, the null check makes the call a no-op; the other RaiseOnOn methods follow the same
		/// pattern.
		/// </summary>
		internal void RaiseOnOnActivate(object sender, System.EventArgs e)
		{
			if (OnActivate != null)
				OnActivate(sender, e);
		}

		internal void RaiseOnOnClick(object sender, System.EventArgs e)
		{
			if (OnClick != null)
				OnClick(sender, e);
		}

		internal void RaiseOnOnCreate(object sender, System.EventArgs e)
		{
			if (OnCreate != null)
				OnCreate(sender, e);
		}

		internal void RaiseOnOnDblClick(object sender, System.EventArgs e)
		{
			if (OnDblClick != null)
				OnDblClick(sender, e);
		}

		internal void RaiseOnOnDestroy(object sender, System.EventArgs e)
		{
			if (OnDestroy != null)
				OnDestroy(sender, e);
		}

		internal void RaiseOnOnDeactivate(object sender, System.EventArgs e)
		{
			if (OnDeactivate != null)
				OnDeactivate(sender, e);
		}

		/// <summary>
		/// The only raise method with a typed argument; subscribers get the same
		/// IMessageBrowserEvents_OnKeyPressEvent instance that was passed in.
		/// </summary>
		internal void RaiseOnOnKeyPress(object sender, IMessageBrowserEvents_OnKeyPressEvent e)
		{
			if (OnKeyPress != null)
				OnKeyPress(sender, e);
		}

		/// <summary>
		/// Last of the raise methods; like the others it does nothing when no handler is attached.
		/// </summary>
		internal void RaiseOnOnPaint(object sender, System.EventArgs e)
		{
			if (OnPaint != null)
				OnPaint(sender, e);
		}
	}
}
