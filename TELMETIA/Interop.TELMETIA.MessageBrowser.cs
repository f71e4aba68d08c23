/*
 * Declares the managed view of the message browser COM control. It has a dual interface for the
 * control's properties, a dispatch-only interface for the events the control raises, one delegate
 * per event, and a creatable class bound to the control's CLSID. Callers create
 * MessageBrowserClass and read or write properties through IMessageBrowser. They subscribe
 * handlers through the add_ and remove_ methods, which the runtime routes to the control's
 * connection point for IMessageBrowserEvents. When the control fires an event, it calls the
 * advised sink by DispId, and the sink runs the matching delegate. No member has a managed body,
 * and no state is kept on the managed side.
 */
namespace TELMETIA
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Dual interface of the message browser control. Its members are called by DispId, so the
    /// DispIds must match the type library.
    /// </summary>
    [ComImport, Guid("624B3D80-B4A4-47E4-ACC3-16466C41F030"), TypeLibType(0x1040)]
    public interface IMessageBrowser
    {
        /// <summary>
        /// The interface has no InterfaceType attribute, so the runtime treats it as dual, and
        /// early-bound calls go through vtable slots in declaration order. Moving, adding or
        /// removing a member shifts every slot after it, even when the DispIds stay correct. A
        /// property with a getter and setter takes two consecutive slots, and a get-only property
        /// takes one.
        /// </summary>
        [DispId(201)]
        bool Visible { get; set; }
        [DispId(202)]
        bool AutoScroll { get; set; }
        [DispId(203)]
        bool AutoSize { get; set; }
        [DispId(204)]
        TxActiveFormBorderStyle AxBorderStyle { get; set; }
        /// <summary>
        /// DispId -518 is the standard OLE Caption property, so containers that handle stock
        /// properties recognise it.
        /// </summary>
        [DispId(-518)]
        string Caption { get; set; }
        /// <summary>
        /// DispId -501 is the standard OLE back-color property, and the uint holds an OLE_COLOR
        /// value rather than a System.Drawing.Color.
        /// </summary>
        [DispId(-501)]
        uint Color { get; set; }
        /// <summary>
        /// DispId -512 is the standard OLE font property. The get, let and set accessors share it
        /// and differ only in the kind of property access made through IDispatch.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [SpecialName, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-512)]
        stdole.IFontDisp get_Font();
        /// <summary>
        /// let_Font passes the font by value, while set_Font passes it by reference for assigning
        /// an object. The control sees two different property puts, so the two must stay separate.
        /// </summary>
        [SpecialName, DispId(-512), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void let_Font([In, MarshalAs(UnmanagedType.Interface)] stdole.IFontDisp Value);
        /// <summary>
        /// A C# property cannot declare both a let and a set accessor, so the Font accessors are
        /// plain methods marked SpecialName. Callers call get_Font, let_Font or set_Font by name,
        /// and the three keep their vtable position between Color and KeyPreview.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(-512)]
        void set_Font([In, MarshalAs(UnmanagedType.Interface)] ref stdole.IFontDisp Value);
        [DispId(205)]
        bool KeyPreview { get; set; }
        [DispId(206)]
        int PixelsPerInch { get; set; }
        [DispId(207)]
        TxPrintScale PrintScale { get; set; }
        [DispId(208)]
        bool Scaled { get; set; }
        /// <summary>
        /// Active, AlignDisabled and VisibleDockClientCount have only a getter, so each takes a
        /// single vtable slot and managed code cannot assign them.
        /// </summary>
        [DispId(209)]
        bool Active { get; }
        [DispId(210)]
        bool DropTarget { get; set; }
        [DispId(211)]
        string HelpFile { get; set; }
        [DispId(212)]
        bool ScreenSnap { get; set; }
        [DispId(213)]
        int SnapBuffer { get; set; }
        [DispId(214)]
        bool DoubleBuffered { get; set; }
        [DispId(215)]
        bool AlignDisabled { get; }
        [DispId(216)]
        int VisibleDockClientCount { get; }
        /// <summary>
        /// DispId -514 is the standard OLE Enabled property.
        /// </summary>
        [DispId(-514)]
        bool Enabled { get; set; }
        /// <summary>
        /// The browser holds a MessagesList reference, and IMessagesList has a MessageBrowser
        /// property in turn, so the two controls can refer to each other.
        /// </summary>
        [DispId(217)]
        MessagesList MessagesList { get; set; }
        [DispId(218)]
        bool ShowHTML { get; set; }
        [DispId(219)]
        bool ShowAttach { get; set; }
    }

    /// <summary>
    /// Event sink of the message browser. It has the same DispIds 0xc9 to 0xd0 as the mailbox list
    /// events, so handlers can be shared by signature.
    /// </summary>
    [ComImport, Guid("91D023E7-8E84-43A8-83B2-56EACEE41FF8"), TypeLibType(0x1000), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IMessageBrowserEvents
    {
        /// <summary>
        /// The interface is dispatch-only, so the control raises each event through
        /// IDispatch::Invoke with its DispId. Only the DispIds, 0xc9 to 0xd0 or 201 to 208, bind a
        /// call to a handler, and the declaration order plays no part.
        /// </summary>
        [PreserveSig, DispId(0xc9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnActivate();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig, DispId(0xca)]
        void OnClick();
        [DispId(0xcb), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        void OnCreate();
        [PreserveSig, DispId(0xcc), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnDblClick();
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xcd)]
        void OnDestroy();
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xce)]
        void OnDeactivate();
        /// <summary>
        /// Key travels in and out by reference. A handler that assigns it, say from 'a' to 'B',
        /// hands 'B' back to the control.
        /// </summary>
        [DispId(0xcf), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnKeyPress([In, Out] ref short Key);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xd0), PreserveSig]
        void OnPaint();
    }

    /// <summary>
    /// The delegates are hidden from COM and serve only managed handlers passed to
    /// MessageBrowserClass's add_ and remove_ methods. Each one matches the signature of one event
    /// method.
    /// </summary>
    [ComVisible(false)]
    public delegate void IMessageBrowserEvents_OnActivateEventHandler();

    [ComVisible(false)]
    public delegate void IMessageBrowserEvents_OnClickEventHandler();

    [ComVisible(false)]
    public delegate void IMessageBrowserEvents_OnCreateEventHandler();

    [ComVisible(false)]
    public delegate void IMessageBrowserEvents_OnDblClickEventHandler();

    [ComVisible(false)]
    public delegate void IMessageBrowserEvents_OnDeactivateEventHandler();

    [ComVisible(false)]
    public delegate void IMessageBrowserEvents_OnDestroyEventHandler();

    /// <summary>
    /// A lambda for this type must declare its parameter as ref short, as in (ref short key) =&gt;
    /// key = (short)'B'.
    /// </summary>
    [ComVisible(false)]
    public delegate void IMessageBrowserEvents_OnKeyPressEventHandler([In, Out] ref short Key);

    [ComVisible(false)]
    public delegate void IMessageBrowserEvents_OnPaintEventHandler();

    /// <summary>
    /// Creates the message browser control by its CLSID. The events reach handlers only through the
    /// source interface named here.
    /// </summary>
    [ComImport, Guid("120EDFD6-9014-4418-8565-866016828285"), ComSourceInterfaces("TELMETIA.IMessageBrowserEvents\0\0"), TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class MessageBrowserClass : IMessageBrowser, MessageBrowser, IMessageBrowserEvents_Event
    {
        /// <summary>
        /// new MessageBrowserClass() creates the control from its CLSID. Every member is virtual
        /// extern, and the runtime supplies its body by calling the COM object.
        /// </summary>
        [DispId(201)]
        public virtual extern bool Visible { get; set; }
        [DispId(202)]
        public virtual extern bool AutoScroll { get; set; }
        [DispId(203)]
        public virtual extern bool AutoSize { get; set; }
        [DispId(204)]
        public virtual extern TxActiveFormBorderStyle AxBorderStyle { get; set; }
        [DispId(-518)]
        public virtual extern string Caption { get; set; }
        [DispId(-501)]
        public virtual extern uint Color { get; set; }
        /// <summary>
        /// The class repeats all three Font methods on DispId -512 because, in the interface, they
        /// are separate methods rather than one property.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(-512)]
        public virtual extern stdole.IFontDisp get_Font();

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(-512)]
        public virtual extern void let_Font([In, MarshalAs(UnmanagedType.Interface)] stdole.IFontDisp Value);

        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), SpecialName, DispId(-512)]
        public virtual extern void set_Font([In, MarshalAs(UnmanagedType.Interface)] ref stdole.IFontDisp Value);
        [DispId(205)]
        public virtual extern bool KeyPreview { get; set; }
        [DispId(206)]
        public virtual extern int PixelsPerInch { get; set; }
        [DispId(207)]
        public virtual extern TxPrintScale PrintScale { get; set; }
        [DispId(208)]
        public virtual extern bool Scaled { get; set; }
        /// <summary>
        /// Active has no setter here either, matching the get-only interface member.
        /// </summary>
        [DispId(209)]
        public virtual extern bool Active { get; }
        [DispId(210)]
        public virtual extern bool DropTarget { get; set; }
        [DispId(211)]
        public virtual extern string HelpFile { get; set; }
        [DispId(212)]
        public virtual extern bool ScreenSnap { get; set; }
        [DispId(213)]
        public virtual extern int SnapBuffer { get; set; }
        [DispId(214)]
        public virtual extern bool DoubleBuffered { get; set; }
        [DispId(215)]
        public virtual extern bool AlignDisabled { get; }
        [DispId(216)]
        public virtual extern int VisibleDockClientCount { get; }
        [DispId(-514)]
        public virtual extern bool Enabled { get; set; }
        [DispId(217)]
        public virtual extern MessagesList MessagesList { get; set; }
        [DispId(218)]
        public virtual extern bool ShowHTML { get; set; }
        [DispId(219)]
        public virtual extern bool ShowAttach { get; set; }
        /// <summary>
        /// These methods implement IMessageBrowserEvents_Event. For a ComImport class with
        /// ComSourceInterfaces, the runtime sends them to a generated
        /// IMessageBrowserEvents_EventProvider. The provider finds the control's connection point
        /// for IMessageBrowserEvents, advises one sink per added handler and unadvises that sink on
        /// remove, as EventProviderTests checks for this interface.
        /// </summary>
        public virtual extern void add_OnActivate(IMessageBrowserEvents_OnActivateEventHandler handler);
        public virtual extern void remove_OnActivate(IMessageBrowserEvents_OnActivateEventHandler handler);
        public virtual extern void add_OnClick(IMessageBrowserEvents_OnClickEventHandler handler);
        public virtual extern void remove_OnClick(IMessageBrowserEvents_OnClickEventHandler handler);
        public virtual extern void add_OnCreate(IMessageBrowserEvents_OnCreateEventHandler handler);
        public virtual extern void remove_OnCreate(IMessageBrowserEvents_OnCreateEventHandler handler);
        public virtual extern void add_OnDblClick(IMessageBrowserEvents_OnDblClickEventHandler handler);
        public virtual extern void remove_OnDblClick(IMessageBrowserEvents_OnDblClickEventHandler handler);
        public virtual extern void add_OnDestroy(IMessageBrowserEvents_OnDestroyEventHandler handler);
        public virtual extern void remove_OnDestroy(IMessageBrowserEvents_OnDestroyEventHandler handler);
        public virtual extern void add_OnDeactivate(IMessageBrowserEvents_OnDeactivateEventHandler handler);
        public virtual extern void remove_OnDeactivate(IMessageBrowserEvents_OnDeactivateEventHandler handler);
        public virtual extern void add_OnKeyPress(IMessageBrowserEvents_OnKeyPressEventHandler handler);
        public virtual extern void remove_OnKeyPress(IMessageBrowserEvents_OnKeyPressEventHandler handler);
        public virtual extern void add_OnPaint(IMessageBrowserEvents_OnPaintEventHandler handler);
        public virtual extern void remove_OnPaint(IMessageBrowserEvents_OnPaintEventHandler handler);
    }
}
