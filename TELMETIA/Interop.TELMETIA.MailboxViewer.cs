/*
 * Declares the managed view of a registered ActiveX mailbox-list control. It has a dual interface
 * for the control's properties and methods, a dispatch-only events interface, one delegate per
 * event, and a creatable class bound to the control's CLSID. Creating MailboxViewerClass starts
 * the COM control. Calls on it or on IMailboxesList reach the control through the runtime, because
 * no member here has a managed body, so all behaviour lives inside the control. Events travel the
 * other way: the control invokes the events interface by DispId, and handlers of the matching
 * delegate types are attached through the add_ and remove_ pairs on the class.
 */
namespace TELMETIA
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// This interface shares the font members and DispId -512 with IFoldersTree, so the same stock
    /// Font handling applies to both controls.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("21DE9B5B-5E11-4002-A640-DDD8D09EA7CC")]
    public interface IMailboxesList {
        /// <summary>
        /// IMailboxesList has no InterfaceType attribute, so it is treated as dual. Early-bound
        /// calls go through vtable slots assigned in declaration order, with each getter before its
        /// setter. Moving, adding or removing a member here shifts every later slot and sends calls
        /// to the wrong method, whatever its DispId.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(201)]
        bool Visible { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(202)]
        bool AutoScroll { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(203)]
        bool AutoSize { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(204)]
        TxActiveFormBorderStyle AxBorderStyle { get; set; }
        /// <summary>
        /// -518 is the standard OLE DispId for a caption, so a container that looks for the stock
        /// caption property finds this one.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-518)]
        string Caption { get; set; }
        /// <summary>
        /// -501 is the stock background-colour DispId. The colour travels as a raw unsigned 32-bit
        /// value rather than a System.Drawing.Color, so any conversion is left to the caller.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-501)]
        uint Color { get; set; }
        
        /// <summary>
        /// The font appears as three methods instead of one property because COM gives it a getter,
        /// a by-value put and a by-reference put. These match propget, propput and propputref, all
        /// under the stock font DispId -512.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [return: System.Runtime.InteropServices.ComAliasName("stdole.IFontDisp")]
        [System.Runtime.InteropServices.DispIdAttribute(-512)]
        stdole.IFontDisp get_Font() ;
        
        /// <summary>
        /// let_Font is the propput form and set_Font below is the propputref form. Which one a
        /// caller uses decides the kind of put the control sees for DispId -512. Each is its own
        /// vtable slot, so the three must stay in this order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-512)]
        void let_Font([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.InteropServices.ComAliasName("stdole.IFontDisp")] stdole.IFontDisp Value) ;
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-512)]
        void set_Font([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.InteropServices.ComAliasName("stdole.IFontDisp")] ref stdole.IFontDisp Value) ;
        [System.Runtime.InteropServices.DispIdAttribute(205)]
        bool KeyPreview { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(206)]
        int PixelsPerInch { get; set; }
        /// <summary>
        /// TxPrintScale, like TxActiveFormBorderStyle above, is an enum from the same type library
        /// and is marshalled as its integer value. A value outside the declared members still
        /// reaches the control unchanged.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(207)]
        TxPrintScale PrintScale { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(208)]
        bool Scaled { get; set; }
        /// <summary>
        /// Active, AlignDisabled and VisibleDockClientCount have only getters, so managed code can
        /// read what the control reports but cannot assign it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(209)]
        bool Active { get; }
        [System.Runtime.InteropServices.DispIdAttribute(210)]
        bool DropTarget { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(211)]
        string HelpFile { get; set; }
        /// <summary>
        /// Boolean members on a COM interface are marshalled as VARIANT_BOOL, where true is -1 and
        /// false is 0. The runtime converts in both directions.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(212)]
        bool ScreenSnap { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(213)]
        int SnapBuffer { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(214)]
        bool DoubleBuffered { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(215)]
        bool AlignDisabled { get; }
        [System.Runtime.InteropServices.DispIdAttribute(216)]
        int VisibleDockClientCount { get; }
        /// <summary>
        /// -514 is the stock enabled-state DispId, kept apart from the 2xx range of the control's
        /// own members.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-514)]
        bool Enabled { get; set; }
        /// <summary>
        /// DispId 218, between MailboxIndex and MailboxName, belongs to ClearList further down, not
        /// to a property here.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(217)]
        int MailboxIndex { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(219)]
        string MailboxName { get; set; }
        /// <summary>
        /// FolderTree takes and returns a FoldersTree object from the same type library. It crosses
        /// as a COM interface pointer, and null is passed as a null pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(220)]
        FoldersTree FolderTree { get; set; }
        
        /// <summary>
        /// FileName goes to the control as a BSTR, a length-prefixed Unicode string, so every
        /// UTF-16 character survives the trip. Compare SetRegistKey, which uses ANSI.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(221)]
        void AddMailbox([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName) ;
        [System.Runtime.InteropServices.DispIdAttribute(222)]
        bool ShowName { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(223)]
        bool ShowSize { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(224)]
        bool ShowPath { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(225)]
        bool EnableDesign { get; set; }
        
        /// <summary>
        /// OpenMailboxFolder, AddMailboxDialog and ClearList take no arguments. They have no
        /// PreserveSig, so a failure HRESULT returned by the control surfaces as a managed
        /// exception at the call site.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(226)]
        void OpenMailboxFolder() ;
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(227)]
        void AddMailboxDialog() ;
        
        /// <summary>
        /// ClearList carries DispId 218, below the others; DispIds are fixed by the component and
        /// need not follow declaration order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(218)]
        void ClearList() ;
        /// <summary>
        /// GetSelfInterface is typed as MailboxViewer, an interface that MailboxViewerClass also
        /// implements. It has a setter as well as a getter, so both occupy vtable slots.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(228)]
        MailboxViewer GetSelfInterface { get; set; }
        
        /// <summary>
        /// This call and the three source-specific calls below fill the list from the component's
        /// own search; the list's behaviour on repeated calls is not shown here.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(229)]
        void GetAllMailboxes() ;
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(230)]
        void GetOutlookMailboxes() ;
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(231)]
        void GetOEMailboxes() ;
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(232)]
        void GetThunderbirdMailboxes() ;
        
        /// <summary>
        /// Path is a BSTR naming the location to search; the component decides how it treats a
        /// missing or empty path.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(233)]
        void FindMailboxes([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Path) ;
        [System.Runtime.InteropServices.DispIdAttribute(234)]
        string MailboxPath { get; set; }
        /// <summary>
        /// MailboxSize, TotalSize and MailboxCount are 32-bit signed integers, so this declaration
        /// can only carry values up to 2,147,483,647.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(235)]
        int MailboxSize { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(236)]
        bool AutosizeColumns { get; set; }
        /// <summary>
        /// The three Searching flags are read-write booleans next to the source-specific Get calls
        /// above. Setting them only passes a value to the control, and what the control does with
        /// it is decided inside the control.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(237)]
        bool SearchingOutlookMailboxes { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(238)]
        bool SearchingOutlookExressMailboxes { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(239)]
        bool SearchingThunderbirdMailboxes { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(240)]
        bool ManualPopupMenu { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(241)]
        int TotalSize { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(242)]
        int MailboxCount { get; set; }
        
        /// <summary>
        /// Unlike the other string arguments, Key is marshalled as LPStr, a null-terminated ANSI
        /// string in the current code page. Characters outside that code page are lost on the way
        /// in.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(243)]
        void SetRegistKey([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPStr)] string Key) ;
    }

    /// <summary>
    /// Dispatch-only sink for the mailbox list's events. The control calls the members by DispId,
    /// so changing a DispId or deleting a member breaks event delivery even though the names are
    /// still there.
    /// </summary>
    [ComImport, Guid("8CAF5EBA-6C66-4282-9C06-9F886BE61509"), TypeLibType(0x1000), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface IMailboxesListEvents
    {
        /// <summary>
        /// 0xc9 to 0xd0 equal 201 to 208. The sink has its own DispId space, so OnActivate sharing
        /// 201 with Visible on IMailboxesList is no clash. PreserveSig means the return value is
        /// not turned into an exception.
        /// </summary>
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
        /// <summary>
        /// Key is a 16-bit signed value, so a code above 32,767 shows up as a negative number in a
        /// managed handler.
        /// </summary>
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
        /// <summary>
        /// 210 is written in decimal after the hex 0xd1 (209) above. DropTarget also uses 210, but
        /// on IMailboxesList, which is a separate DispId space.
        /// </summary>
        [DispId(210), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void OnListChange();
    }

    /// <summary>
    /// ComVisible(false) keeps every delegate here out of COM exports. Each one exists only so that
    /// managed code can handle one sink member, and each has that member's exact signature.
    /// </summary>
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

    /// <summary>
    /// OnListChange and OnMailboxChange are parameterless, like most events here. A handler learns
    /// what changed only by reading properties such as MailboxIndex or MailboxCount on the control.
    /// </summary>
    [ComVisible(false)]
    public delegate void IMailboxesListEvents_OnListChangeEventHandler();

    [ComVisible(false)]
    public delegate void IMailboxesListEvents_OnMailboxChangeEventHandler();

    [ComVisible(false)]
    public delegate void IMailboxesListEvents_OnPaintEventHandler();

    /// <summary>
    /// Instantiating this class creates the ActiveX control registered under this CLSID, so that
    /// control must be registered on the machine. The double null terminator ends the list of
    /// source interfaces, here a single events interface.
    /// </summary>
    [ComImport, Guid("216FC024-868B-498F-98AC-C6138C07C829"), ClassInterface(ClassInterfaceType.None), ComSourceInterfaces("TELMETIA.IMailboxesListEvents\0\0"), TypeLibType(TypeLibTypeFlags.FControl | TypeLibTypeFlags.FCanCreate)]
    public class MailboxViewerClass : IMailboxesList, MailboxViewer, IMailboxesListEvents_Event
    {
        /// <summary>
        /// The class repeats each IMailboxesList member as a public virtual extern with the same
        /// DispId. The runtime supplies the bodies and forwards each call to the created control,
        /// so names, types and DispIds here have to stay in step with the interface.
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
        /// Unlike the interface version, get_Font has no ComAliasName here. That attribute only
        /// records the type library name and does not change marshalling.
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
        /// Active has no setter here either, matching the interface, so the class cannot be used to
        /// write it.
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
        public virtual extern int MailboxIndex { get; set; }
        [DispId(219)]
        public virtual extern string MailboxName { get; set; }
        /// <summary>
        /// FolderTree is FoldersTree on both the class and the interface. Changing the type on one
        /// side alone would stop the class member from matching the interface member it implements.
        /// </summary>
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

        /// <summary>
        /// 0xe2 and 0xe3 equal 226 and 227, the DispIds that OpenMailboxFolder and AddMailboxDialog
        /// use on the interface. The class mixes hex and decimal, but the numbers agree.
        /// </summary>
        [DispId(0xe2), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void OpenMailboxFolder();

        [DispId(0xe3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddMailboxDialog();

        /// <summary>
        /// 0xda equals 218, the DispId ClearList has on the interface.
        /// </summary>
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

        /// <summary>
        /// 230 is written in decimal among hex neighbours 0xe5 (229), 0xe7 (231) and 0xe8 (232). It
        /// is the same DispId the interface gives GetOutlookMailboxes.
        /// </summary>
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
        /// <summary>
        /// String properties such as MailboxPath use the default COM string marshalling, a BSTR,
        /// unlike the ANSI key taken by SetRegistKey below.
        /// </summary>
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
        /// <summary>
        /// MailboxCount has a setter as well as a getter. Whether an assigned count changes the
        /// list is decided inside the control.
        /// </summary>
        [DispId(242)]
        public virtual extern int MailboxCount { get; set; }

        /// <summary>
        /// Unlike the BSTR parameters above, Key is marshalled as an ANSI LPStr. Characters outside
        /// the current code page are lost when it is converted.
        /// </summary>
        [DispId(0xf3), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetRegistKey([In, MarshalAs(UnmanagedType.LPStr)] string Key);
        /// <summary>
        /// Each add_/remove_ pair attaches or detaches a handler for one sink member. They carry no
        /// DispId because they are not dispatch calls into the control: they implement the
        /// IMailboxesListEvents_Event members the class lists, and the runtime supplies their
        /// bodies.
        /// </summary>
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
        /// <summary>
        /// OnKeyPress takes the ref short delegate, so a handler attached here gets the key by
        /// reference and can change it before control returns to the caller.
        /// </summary>
        public virtual extern void add_OnKeyPress(IMailboxesListEvents_OnKeyPressEventHandler handler);
        public virtual extern void remove_OnKeyPress(IMailboxesListEvents_OnKeyPressEventHandler handler);
        public virtual extern void add_OnPaint(IMailboxesListEvents_OnPaintEventHandler handler);
        public virtual extern void remove_OnPaint(IMailboxesListEvents_OnPaintEventHandler handler);
        public virtual extern void add_OnMailboxChange(IMailboxesListEvents_OnMailboxChangeEventHandler handler);
        public virtual extern void remove_OnMailboxChange(IMailboxesListEvents_OnMailboxChangeEventHandler handler);
        /// <summary>
        /// OnListChange is the last pair. A sink member without its own delegate and add_/remove_
        /// pair gives a managed handler no way to attach through this class.
        /// </summary>
        public virtual extern void add_OnListChange(IMailboxesListEvents_OnListChangeEventHandler handler);
        public virtual extern void remove_OnListChange(IMailboxesListEvents_OnListChangeEventHandler handler);
    }
}
