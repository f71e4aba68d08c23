/*
 * Declares the managed view of the messages list COM control in the same layout as the message
 * browser: a dual property interface, a dispatch-only events interface, one delegate per event and
 * a creatable class for the CLSID. Besides the shared form properties, the list exposes
 * FoldersTree and MessageBrowser references, the ints MailboxHandle, FolderIndex and MessageIndex,
 * and GetSelfInterface. Callers create MessagesListClass, work through IMessagesList, and
 * subscribe through add_ and remove_ methods that reach the control's connection point for
 * IMessagesListEvents. No state is kept on the managed side.
 */
namespace TELMETIA
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Dual interface of the messages list control. Apart from its GUID it matches IMessageBrowser,
    /// and it exposes only the font property.
    /// </summary>
    [ComImport, Guid("3ABF651A-7C8B-4234-B9E4-48A82BD18366"), TypeLibType(0x1040)]
    public interface IMessagesList
    {
        /// <summary>
        /// This interface, too, has no InterfaceType attribute, so it is dual and its vtable
        /// follows declaration order, and the members must stay in the type library's order. The
        /// DispIds 201 to 216 belong to this interface alone, even though the browser uses the same
        /// numbers.
        /// </summary>
        [DispId(201)]
        bool Visible { get; set; }
        [DispId(202)]
        bool AutoScroll { get; set; }
        [DispId(203)]
        bool AutoSize { get; set; }
        [DispId(204)]
        TxActiveFormBorderStyle AxBorderStyle { get; set; }
        [DispId(-518)]
        string Caption { get; set; }
        [DispId(-501)]
        uint Color { get; set; }
        /// <summary>
        /// The three Font accessors sit between Color and KeyPreview in the vtable and must keep
        /// that position and their get, let, set order.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-512), SpecialName]
        stdole.IFontDisp get_Font();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-512), SpecialName]
        void let_Font([In, MarshalAs(UnmanagedType.Interface)] stdole.IFontDisp Value);
        [SpecialName, DispId(-512), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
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
        /// Active, AlignDisabled and VisibleDockClientCount are get-only, so each takes one vtable
        /// slot and cannot be assigned from managed code.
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
        [DispId(-514)]
        bool Enabled { get; set; }
        /// <summary>
        /// DispIds are scoped to one interface. Here 217 is FoldersTree and 218 is MessageBrowser,
        /// while in IMessageBrowser they are MessagesList and ShowHTML, so a DispId cannot be
        /// copied between the two.
        /// </summary>
        [DispId(217)]
        FoldersTree FoldersTree { get; set; }
        /// <summary>
        /// Together with IMessageBrowser.MessagesList, this lets a list and a browser each hold a
        /// reference to the other.
        /// </summary>
        [DispId(218)]
        MessageBrowser MessageBrowser { get; set; }
        /// <summary>
        /// MailboxHandle, FolderIndex and MessageIndex are plain 32-bit ints with no range enforced
        /// on the managed side, so any value is passed to the control as is.
        /// </summary>
        [DispId(219)]
        int MailboxHandle { get; set; }
        [DispId(220)]
        int FolderIndex { get; set; }
        [DispId(221)]
        int MessageIndex { get; set; }
        /// <summary>
        /// GetSelfInterface is a property, not a method: it has a getter and a setter and takes two
        /// vtable slots like the others.
        /// </summary>
        [DispId(222)]
        MessagesList GetSelfInterface { get; set; }
    }

    /// <summary>
    /// Events of the messages list. The DispIds and the ref short Key are kept identical to the
    /// other two event interfaces.
    /// </summary>
    [ComImport, TypeLibType(0x1000), Guid("298B8003-0206-4F47-8AFE-37C84D44F1E6"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IMessagesListEvents
    {
        /// <summary>
        /// The control raises these events by DispId through IDispatch::Invoke, so a sink answers
        /// according to these numbers. EventProviderTests fires OnClick and OnKeyPress of this
        /// interface directly on the advised sinks.
        /// </summary>
        [PreserveSig, DispId(0xc9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnActivate();
        [DispId(0xca), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        void OnClick();
        [PreserveSig, DispId(0xcb), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnCreate();
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xcc)]
        void OnDblClick();
        [DispId(0xcd), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnDestroy();
        [PreserveSig, DispId(0xce), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnDeactivate();
        /// <summary>
        /// When the event is fired with Key set to 'a' and a handler assigns (short)'B', the
        /// caller's variable holds 'B' afterwards, as the first test asserts.
        /// </summary>
        [PreserveSig, DispId(0xcf), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnKeyPress([In, Out] ref short Key);
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xd0)]
        void OnPaint();
    }

    /// <summary>
    /// These delegates are hidden from COM and are distinct types from the browser's delegates of
    /// the same shape. A lambda converts to either, but a delegate instance made for one control
    /// cannot be passed to the other's add_ methods without converting it.
    /// </summary>
    [ComVisible(false)]
    public delegate void IMessagesListEvents_OnActivateEventHandler();

    [ComVisible(false)]
    public delegate void IMessagesListEvents_OnClickEventHandler();

    [ComVisible(false)]
    public delegate void IMessagesListEvents_OnCreateEventHandler();

    [ComVisible(false)]
    public delegate void IMessagesListEvents_OnDblClickEventHandler();

    [ComVisible(false)]
    public delegate void IMessagesListEvents_OnDeactivateEventHandler();

    [ComVisible(false)]
    public delegate void IMessagesListEvents_OnDestroyEventHandler();

    /// <summary>
    /// A lambda for this type must declare ref short in its own parameter list, or it will not
    /// convert.
    /// </summary>
    [ComVisible(false)]
    public delegate void IMessagesListEvents_OnKeyPressEventHandler([In, Out] ref short Key);

    [ComVisible(false)]
    public delegate void IMessagesListEvents_OnPaintEventHandler();

    /// <summary>
    /// Creates the messages list control. Apart from the CLSID and the events interface, its shape
    /// matches MessageBrowserClass.
    /// </summary>
    [ComSourceInterfaces("TELMETIA.IMessagesListEvents\0\0"), TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("20E4EE42-996F-4C0E-867B-CBCEBAB280B5"), ComImport]
    public class MessagesListClass : IMessagesList, MessagesList, IMessagesListEvents_Event
    {
        /// <summary>
        /// Constructing MessagesListClass creates the control from its CLSID. Each extern member
        /// gets its body from the runtime, which calls the COM object.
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
        public virtual extern FoldersTree FoldersTree { get; set; }
        [DispId(218)]
        public virtual extern MessageBrowser MessageBrowser { get; set; }
        [DispId(219)]
        public virtual extern int MailboxHandle { get; set; }
        [DispId(220)]
        public virtual extern int FolderIndex { get; set; }
        [DispId(221)]
        public virtual extern int MessageIndex { get; set; }
        [DispId(222)]
        public virtual extern MessagesList GetSelfInterface { get; set; }
        /// <summary>
        /// These add_ and remove_ methods serve IMessagesListEvents_Event. The first test shows the
        /// generated provider advising one sink for each added handler and unadvising only the
        /// removed one, so other handlers on the same control keep running.
        /// </summary>
        public virtual extern void add_OnActivate(IMessagesListEvents_OnActivateEventHandler handler);
        public virtual extern void remove_OnActivate(IMessagesListEvents_OnActivateEventHandler handler);
        public virtual extern void add_OnClick(IMessagesListEvents_OnClickEventHandler handler);
        public virtual extern void remove_OnClick(IMessagesListEvents_OnClickEventHandler handler);
        public virtual extern void add_OnCreate(IMessagesListEvents_OnCreateEventHandler handler);
        public virtual extern void remove_OnCreate(IMessagesListEvents_OnCreateEventHandler handler);
        public virtual extern void add_OnDblClick(IMessagesListEvents_OnDblClickEventHandler handler);
        public virtual extern void remove_OnDblClick(IMessagesListEvents_OnDblClickEventHandler handler);
        public virtual extern void add_OnDestroy(IMessagesListEvents_OnDestroyEventHandler handler);
        public virtual extern void remove_OnDestroy(IMessagesListEvents_OnDestroyEventHandler handler);
        public virtual extern void add_OnDeactivate(IMessagesListEvents_OnDeactivateEventHandler handler);
        public virtual extern void remove_OnDeactivate(IMessagesListEvents_OnDeactivateEventHandler handler);
        public virtual extern void add_OnKeyPress(IMessagesListEvents_OnKeyPressEventHandler handler);
        public virtual extern void remove_OnKeyPress(IMessagesListEvents_OnKeyPressEventHandler handler);
        public virtual extern void add_OnPaint(IMessagesListEvents_OnPaintEventHandler handler);
        public virtual extern void remove_OnPaint(IMessagesListEvents_OnPaintEventHandler handler);
    }
}
