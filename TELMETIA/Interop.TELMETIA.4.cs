namespace TELMETIA
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Dispatch-only sink for the mailbox list's events. The control calls the members by DispId,
    /// so changing a DispId or deleting a member breaks event delivery even though the names are
    /// still there.
    /// </summary>
    [ComImport, Guid("8CAF5EBA-6C66-4282-9C06-9F886BE61509"), TypeLibType(0x1000), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IMailboxesListEvents
    {
        [DispId(0xc9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        void OnActivate();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xca), PreserveSig]
        void OnClick();
        [DispId(0xcb), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnCreate();
        [DispId(0xcc), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        void OnDblClick();
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xcd)]
        void OnDestroy();
        [DispId(0xce), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnDeactivate();
        [DispId(0xcf), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        void OnKeyPress([In, Out] ref short Key);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig, DispId(0xd0)]
        void OnPaint();
        /// <summary>
        /// Unlike the events above, this one and OnListChange have no PreserveSig. A failure
        /// HRESULT from them is therefore converted to an exception instead of being handed back as
        /// is.
        /// </summary>
        [DispId(0xd1), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnMailboxChange();
        [DispId(210), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnListChange();
    }

    [ComVisible(false)]
    public delegate void IMailboxesListEvents_OnActivateEventHandler();

    [ComVisible(false)]
    public delegate void IMailboxesListEvents_OnClickEventHandler();

    [ComVisible(false)]
    public delegate void IMailboxesListEvents_OnCreateEventHandler();

    [ComVisible(false)]
    public delegate void IMailboxesListEvents_OnDblClickEventHandler();

    [ComVisible(false)]
    public delegate void IMailboxesListEvents_OnDeactivateEventHandler();

    [ComVisible(false)]
    public delegate void IMailboxesListEvents_OnDestroyEventHandler();

    /// <summary>
    /// Keeps the ref short of the sink method. Changing it to a value parameter would stop a
    /// handler's change to Key from reaching the control.
    /// </summary>
    [ComVisible(false)]
    public delegate void IMailboxesListEvents_OnKeyPressEventHandler([In, Out] ref short Key);

    [ComVisible(false)]
    public delegate void IMailboxesListEvents_OnListChangeEventHandler();

    [ComVisible(false)]
    public delegate void IMailboxesListEvents_OnMailboxChangeEventHandler();

    [ComVisible(false)]
    public delegate void IMailboxesListEvents_OnPaintEventHandler();

    /// <summary>
    /// Dual interface of the message browser control. Its members are called by DispId, so the
    /// DispIds must match the type library.
    /// </summary>
    [ComImport, Guid("624B3D80-B4A4-47E4-ACC3-16466C41F030"), TypeLibType(0x1040)]
    public interface IMessageBrowser
    {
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
        [DispId(0xcf), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnKeyPress([In, Out] ref short Key);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xd0), PreserveSig]
        void OnPaint();
    }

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

    [ComVisible(false)]
    public delegate void IMessageBrowserEvents_OnKeyPressEventHandler([In, Out] ref short Key);

    [ComVisible(false)]
    public delegate void IMessageBrowserEvents_OnPaintEventHandler();

    /// <summary>
    /// Dual interface of the messages list control. Apart from its GUID it matches IMessageBrowser,
    /// and it exposes only the font property.
    /// </summary>
    [ComImport, Guid("3ABF651A-7C8B-4234-B9E4-48A82BD18366"), TypeLibType(0x1040)]
    public interface IMessagesList
    {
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
        [DispId(217)]
        FoldersTree FoldersTree { get; set; }
        [DispId(218)]
        MessageBrowser MessageBrowser { get; set; }
        [DispId(219)]
        int MailboxHandle { get; set; }
        [DispId(220)]
        int FolderIndex { get; set; }
        [DispId(221)]
        int MessageIndex { get; set; }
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
        [PreserveSig, DispId(0xcf), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnKeyPress([In, Out] ref short Key);
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0xd0)]
        void OnPaint();
    }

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

    [ComVisible(false)]
    public delegate void IMessagesListEvents_OnKeyPressEventHandler([In, Out] ref short Key);

    [ComVisible(false)]
    public delegate void IMessagesListEvents_OnPaintEventHandler();

    /// <summary>
    /// Instantiating this class creates the ActiveX control registered under this CLSID, so that
    /// control must be registered on the machine. The double null terminator ends the list of
    /// source interfaces, here a single events interface.
    /// </summary>
    [ComImport, Guid("216FC024-868B-498F-98AC-C6138C07C829"), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("TELMETIA.IMailboxesListEvents\0\0"), TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FCanCreate)]
    public class MailboxViewerClass : IMailboxesList, MailboxViewer, IMailboxesListEvents_Event
    {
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
        public virtual extern int MailboxIndex { get; set; }
        [DispId(219)]
        public virtual extern string MailboxName { get; set; }
        [DispId(220)]
        public virtual extern FoldersTree FolderTree { get; set; }

        /// <summary>
        /// FileName is marshalled as a BSTR. A null string reaches the control as a null BSTR, and
        /// how the control handles that is up to the control.
        /// </summary>
        [DispId(0xdd), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddMailbox([In, MarshalAs(UnmanagedType.BStr)] string FileName);
        [DispId(222)]
        public virtual extern bool ShowName { get; set; }
        [DispId(223)]
        public virtual extern bool ShowSize { get; set; }
        [DispId(224)]
        public virtual extern bool ShowPath { get; set; }
        [DispId(225)]
        public virtual extern bool EnableDesign { get; set; }

        [DispId(0xe2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void OpenMailboxFolder();

        [DispId(0xe3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddMailboxDialog();

        [DispId(0xda), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ClearList();
        [DispId(228)]
        public virtual extern MailboxViewer GetSelfInterface { get; set; }

        /// <summary>
        /// A separate method per source, at DispIds 0xe5 to 0xe8. It sits next to the Outlook,
        /// Outlook Express and Thunderbird calls that follow.
        /// </summary>
        [DispId(0xe5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetAllMailboxes();

        [DispId(230), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetOutlookMailboxes();

        [DispId(0xe7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetOEMailboxes();

        [DispId(0xe8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void GetThunderbirdMailboxes();

        /// <summary>
        /// Path is a BSTR like FileName in AddMailbox.
        /// </summary>
        [DispId(0xe9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void FindMailboxes([In, MarshalAs(UnmanagedType.BStr)] string Path);
        [DispId(234)]
        public virtual extern string MailboxPath { get; set; }
        [DispId(235)]
        public virtual extern int MailboxSize { get; set; }
        [DispId(236)]
        public virtual extern bool AutosizeColumns { get; set; }
        [DispId(237)]
        public virtual extern bool SearchingOutlookMailboxes { get; set; }
        [DispId(238)]
        public virtual extern bool SearchingOutlookExressMailboxes { get; set; }
        [DispId(239)]
        public virtual extern bool SearchingThunderbirdMailboxes { get; set; }
        [DispId(240)]
        public virtual extern bool ManualPopupMenu { get; set; }
        [DispId(241)]
        public virtual extern int TotalSize { get; set; }
        [DispId(242)]
        public virtual extern int MailboxCount { get; set; }

        /// <summary>
        /// Unlike the BSTR parameters above, Key is marshalled as an ANSI LPStr. Characters outside
        /// the current code page are lost when it is converted.
        /// </summary>
        [DispId(0xf3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetRegistKey([In, MarshalAs(UnmanagedType.LPStr)] string Key);
        public virtual extern void add_OnActivate(IMailboxesListEvents_OnActivateEventHandler handler);
        public virtual extern void remove_OnActivate(IMailboxesListEvents_OnActivateEventHandler handler);
        public virtual extern void add_OnClick(IMailboxesListEvents_OnClickEventHandler handler);
        public virtual extern void remove_OnClick(IMailboxesListEvents_OnClickEventHandler handler);
        public virtual extern void add_OnCreate(IMailboxesListEvents_OnCreateEventHandler handler);
        public virtual extern void remove_OnCreate(IMailboxesListEvents_OnCreateEventHandler handler);
        public virtual extern void add_OnDblClick(IMailboxesListEvents_OnDblClickEventHandler handler);
        public virtual extern void remove_OnDblClick(IMailboxesListEvents_OnDblClickEventHandler handler);
        public virtual extern void add_OnDestroy(IMailboxesListEvents_OnDestroyEventHandler handler);
        public virtual extern void remove_OnDestroy(IMailboxesListEvents_OnDestroyEventHandler handler);
        public virtual extern void add_OnDeactivate(IMailboxesListEvents_OnDeactivateEventHandler handler);
        public virtual extern void remove_OnDeactivate(IMailboxesListEvents_OnDeactivateEventHandler handler);
        public virtual extern void add_OnKeyPress(IMailboxesListEvents_OnKeyPressEventHandler handler);
        public virtual extern void remove_OnKeyPress(IMailboxesListEvents_OnKeyPressEventHandler handler);
        public virtual extern void add_OnPaint(IMailboxesListEvents_OnPaintEventHandler handler);
        public virtual extern void remove_OnPaint(IMailboxesListEvents_OnPaintEventHandler handler);
        public virtual extern void add_OnMailboxChange(IMailboxesListEvents_OnMailboxChangeEventHandler handler);
        public virtual extern void remove_OnMailboxChange(IMailboxesListEvents_OnMailboxChangeEventHandler handler);
        public virtual extern void add_OnListChange(IMailboxesListEvents_OnListChangeEventHandler handler);
        public virtual extern void remove_OnListChange(IMailboxesListEvents_OnListChangeEventHandler handler);
    }

    /// <summary>
    /// Creates the message browser control by its CLSID. The events reach handlers only through the
    /// source interface named here.
    /// </summary>
    [ComImport, Guid("120EDFD6-9014-4418-8565-866016828285"), ComSourceInterfaces("TELMETIA.IMessageBrowserEvents\0\0"), TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class MessageBrowserClass : IMessageBrowser, MessageBrowser, IMessageBrowserEvents_Event
    {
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
        public virtual extern MessagesList MessagesList { get; set; }
        [DispId(218)]
        public virtual extern bool ShowHTML { get; set; }
        [DispId(219)]
        public virtual extern bool ShowAttach { get; set; }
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

    /// <summary>
    /// Creates the messages list control. Apart from the CLSID and the events interface, its shape
    /// matches MessageBrowserClass.
    /// </summary>
    [ComSourceInterfaces("TELMETIA.IMessagesListEvents\0\0"), TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("20E4EE42-996F-4C0E-867B-CBCEBAB280B5"), ComImport]
    public class MessagesListClass : IMessagesList, MessagesList, IMessagesListEvents_Event
    {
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

    /// <summary>
    /// The members take implicit values, so afbNone is 0 up to afbRaised at 3. The control reads
    /// these numbers, so reordering or inserting members changes their meaning.
    /// </summary>
    [Guid("17DCD48C-BB15-41C0-9AD2-11A9BC0D962D")]
    public enum TxActiveFormBorderStyle
    {
        afbNone,
        afbSingle,
        afbSunken,
        afbRaised
    }

    /// <summary>
    /// mbLeft is 0, mbRight is 1 and mbMiddle is 2, in the order declared, so the order must be
    /// kept.
    /// </summary>
    [Guid("7DD65350-D02A-4847-BD33-3CC2B40BDFF7")]
    public enum TxMouseButton
    {
        mbLeft,
        mbRight,
        mbMiddle
    }

    /// <summary>
    /// poNone is 0, poProportional is 1 and poPrintToFit is 2. The values depend on the declaration
    /// order.
    /// </summary>
    [Guid("48C8F85F-B0EF-4F67-B9C7-251D1E11B69B")]
    public enum TxPrintScale
    {
        poNone,
        poProportional,
        poPrintToFit
    }
}
