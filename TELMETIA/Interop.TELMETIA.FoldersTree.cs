/*
 * Declares how managed code reaches the native folders control. FolderProp lays out one folder's
 * data in the byte order the component expects. FoldersTreeClass is the creatable object whose
 * extern members each become a COM call, and IFoldersTree lists the same members in vtable order
 * with their DispIds. Calls go out through FoldersTreeClass or IFoldersTree into the component,
 * and events come back by DispId on IFoldersTreeEvents, reaching managed code as the delegate
 * types declared last. Properties typed as MailboxViewer and MessagesList pass other controls'
 * interfaces across, and FolderProperties moves a whole FolderProp in each direction.
 */
namespace TELMETIA {
    /// <summary>
    /// Pack=4 with sequential layout must match the native struct, so field order and types here
    /// fix the byte offsets the component reads. Reordering, inserting or retyping a field shifts
    /// every later offset.
    /// </summary>
    [System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
    [System.Runtime.InteropServices.GuidAttribute("9AE1E224-3DEA-4BFA-82E7-8918904A9A40")]
    public struct FolderProp {
        /// <summary>
        /// Each string field crosses as a BSTR pointer, not inline characters, so the native side
        /// owns and frees these allocations under BSTR rules.
        /// </summary>
        [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public string Name;
        
        /// <summary>
        /// Path sits right after Name, at offset 4 in a 32-bit process and offset 8 in a 64-bit
        /// one.
        /// </summary>
        [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public string Path;
        
        /// <summary>
        /// MailboxName is at offset 8 on 32-bit and offset 16 on 64-bit, since each earlier string
        /// field takes one pointer.
        /// </summary>
        [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public string MailboxName;
        
        [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public string MailboxPath;
        
        /// <summary>
        /// FolderFilePath is at offset 16 on 32-bit and offset 32 on 64-bit.
        /// </summary>
        [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public string FolderFilePath;
        
        /// <summary>
        /// Comment is the sixth and last pointer, at offset 20 on 32-bit and offset 40 on 64-bit,
        /// so MailCount starts at 24 or 48.
        /// </summary>
        [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public string Comment;
        
        /// <summary>
        /// The five ints follow the six string pointers, so their offsets depend on pointer size;
        /// the same layout differs between 32-bit and 64-bit processes.
        /// </summary>
        public int MailCount;
        
        /// <summary>
        /// ID is at offset 28 on 32-bit and offset 52 on 64-bit.
        /// </summary>
        public int ID;
        
        /// <summary>
        /// ParentID is at offset 32 on 32-bit and offset 56 on 64-bit.
        /// </summary>
        public int ParentID;
        
        /// <summary>
        /// Index is at offset 36 on 32-bit and offset 60 on 64-bit.
        /// </summary>
        public int Index;
        
        /// <summary>
        /// Size ends the struct at 44 bytes on 32-bit and 68 on 64-bit. Pack=4 caps alignment at 4,
        /// so no padding rounds the 64-bit size up to 72.
        /// </summary>
        public int Size;
    }
    
    /// <summary>
    /// ComImport means the runtime creates the object by this class GUID from the registered
    /// component. The GUID must match the registration or creation fails.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("811C7D4B-03AB-40DF-86A8-91AAAA09EC71")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.ComSourceInterfacesAttribute("TELMETIA.IFoldersTreeEvents\0\0")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    public class FoldersTreeClass : IFoldersTree, FoldersTree, IFoldersTreeEvents_Event {
        /// <summary>
        /// Visible uses DispId 201. The custom members count up from 201, and the IFoldersTree
        /// member with the same name carries the same id.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(201)]
        public virtual extern bool Visible { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(202)]
        public virtual extern bool AutoScroll { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(203)]
        public virtual extern bool AutoSize { get; set; }
        /// <summary>
        /// The border style crosses as its underlying int, from 0 for afbNone to 3 for afbRaised.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(204)]
        public virtual extern TxActiveFormBorderStyle AxBorderStyle { get; set; }
        /// <summary>
        /// -518 is the standard OLE DispId for Caption, so containers that know standard properties
        /// can find it without the type library.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-518)]
        public virtual extern string Caption { get; set; }
        /// <summary>
        /// -501 is the standard back-color DispId. The value is a uint, so a color with the top bit
        /// set stays a positive number instead of turning negative.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-501)]
        public virtual extern uint Color { get; set; }
        
        /// <summary>
        /// InternalCall with extern means there is no managed body; every call is forwarded through
        /// COM to the native object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [return: System.Runtime.InteropServices.ComAliasName("stdole.IFontDisp")]
        [System.Runtime.InteropServices.DispIdAttribute(-512)]
        public virtual extern stdole.IFontDisp get_Font() ;
        
        /// <summary>
        /// let_Font and set_Font share the DispId; let assigns by value and set assigns by
        /// reference, matching the two OLE property-put forms.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-512)]
        public virtual extern void let_Font([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.InteropServices.ComAliasName("stdole.IFontDisp")] stdole.IFontDisp Value) ;
        
        /// <summary>
        /// set_Font takes the font by ref, for the put-by-reference form, while let_Font takes it
        /// by value; both use the standard font DispId -512.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-512)]
        public virtual extern void set_Font([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.InteropServices.ComAliasName("stdole.IFontDisp")] ref stdole.IFontDisp Value) ;
        /// <summary>
        /// Custom numbering resumes at 205 after the three Font members, which all use -512.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(205)]
        public virtual extern bool KeyPreview { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(206)]
        public virtual extern int PixelsPerInch { get; set; }
        /// <summary>
        /// PrintScale crosses as 0 for poNone, 1 for poProportional or 2 for poPrintToFit.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(207)]
        public virtual extern TxPrintScale PrintScale { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(208)]
        public virtual extern bool Scaled { get; set; }
        /// <summary>
        /// Active has only a getter, in this class and in IFoldersTree, so assigning to it does not
        /// compile.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(209)]
        public virtual extern bool Active { get; }
        [System.Runtime.InteropServices.DispIdAttribute(210)]
        public virtual extern bool DropTarget { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(211)]
        public virtual extern string HelpFile { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(212)]
        public virtual extern bool ScreenSnap { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(213)]
        public virtual extern int SnapBuffer { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(214)]
        public virtual extern bool DoubleBuffered { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(215)]
        public virtual extern bool AlignDisabled { get; }
        /// <summary>
        /// VisibleDockClientCount is read-only like AlignDisabled; both take a single vtable slot
        /// each in IFoldersTree.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(216)]
        public virtual extern int VisibleDockClientCount { get; }
        /// <summary>
        /// -514 is the standard Enabled DispId; it sits between custom ids 216 and 217 without
        /// affecting their numbering.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-514)]
        public virtual extern bool Enabled { get; set; }
        /// <summary>
        /// Mailbox is typed as the MailboxViewer coclass interface, so the value crosses as a COM
        /// interface pointer to another control object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(217)]
        public virtual extern MailboxViewer Mailbox { get; set; }
        /// <summary>
        /// The property has the same name as its MessagesList coclass type, and its value crosses
        /// as that control's interface pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(218)]
        public virtual extern MessagesList MessagesList { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(219)]
        public virtual extern int MailboxHandle { get; set; }
        
        /// <summary>
        /// The argument goes in and out as a VARIANT, so the caller must pass a boxed value and
        /// read the result back from the same reference after the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(220)]
        public virtual extern void GetFolderIndex([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Index) ;
        /// <summary>
        /// GetSelfInterface is a get/set property rather than a method despite its name. It returns
        /// the FoldersTree coclass interface, whose GUID is the same as IFoldersTree's.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(221)]
        public virtual extern FoldersTree GetSelfInterface { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(222)]
        public virtual extern int FolderCount { get; set; }
        /// <summary>
        /// FolderIndex, DispId 223, is a plain int property, separate from the GetFolderIndex
        /// method at 220, which passes its value through a VARIANT.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(223)]
        public virtual extern int FolderIndex { get; set; }
        /// <summary>
        /// A FolderProp comes back by value, so setting a field on the returned copy does not
        /// compile. Change a local copy and assign the whole struct back through the setter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(224)]
        public virtual extern FolderProp FolderProperties { get; set; }
        
        /// <summary>
        /// ShowFolderProp takes no arguments and returns nothing; any effect stays inside the
        /// component.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(225)]
        public virtual extern void ShowFolderProp() ;
        
        /// <summary>
        /// The folder name crosses as a BSTR; a null string arrives as a null BSTR, and how that is
        /// treated is left to the component.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(226)]
        public virtual extern void CreateFolder([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Value) ;
        /// <summary>
        /// These extern add_/remove_ methods carry no DispId or MethodImpl. They implement
        /// IFoldersTreeEvents_Event, whose ComEventInterface attribute sends each call to
        /// IFoldersTreeEvents_EventProvider.
        /// </summary>
        public virtual extern void add_OnActivate(IFoldersTreeEvents_OnActivateEventHandler handler);
        public virtual extern void remove_OnActivate(IFoldersTreeEvents_OnActivateEventHandler handler);
        public virtual extern void add_OnClick(IFoldersTreeEvents_OnClickEventHandler handler);
        public virtual extern void remove_OnClick(IFoldersTreeEvents_OnClickEventHandler handler);
        public virtual extern void add_OnCreate(IFoldersTreeEvents_OnCreateEventHandler handler);
        public virtual extern void remove_OnCreate(IFoldersTreeEvents_OnCreateEventHandler handler);
        /// <summary>
        /// The double-click pair uses the no-argument IFoldersTreeEvents_OnDblClickEventHandler
        /// delegate.
        /// </summary>
        public virtual extern void add_OnDblClick(IFoldersTreeEvents_OnDblClickEventHandler handler);
        public virtual extern void remove_OnDblClick(IFoldersTreeEvents_OnDblClickEventHandler handler);
        public virtual extern void add_OnDestroy(IFoldersTreeEvents_OnDestroyEventHandler handler);
        public virtual extern void remove_OnDestroy(IFoldersTreeEvents_OnDestroyEventHandler handler);
        public virtual extern void add_OnDeactivate(IFoldersTreeEvents_OnDeactivateEventHandler handler);
        public virtual extern void remove_OnDeactivate(IFoldersTreeEvents_OnDeactivateEventHandler handler);
        /// <summary>
        /// The key-press pair takes the delegate with ref short Key, matching OnKeyPress at DispId
        /// 207.
        /// </summary>
        public virtual extern void add_OnKeyPress(IFoldersTreeEvents_OnKeyPressEventHandler handler);
        public virtual extern void remove_OnKeyPress(IFoldersTreeEvents_OnKeyPressEventHandler handler);
        /// <summary>
        /// OnPaint is the last event pair, matching DispId 208 in IFoldersTreeEvents.
        /// </summary>
        public virtual extern void add_OnPaint(IFoldersTreeEvents_OnPaintEventHandler handler);
        public virtual extern void remove_OnPaint(IFoldersTreeEvents_OnPaintEventHandler handler);
    }
    
    /// <summary>
    /// FDual lets callers bind through the vtable or through IDispatch. The method order in this
    /// interface is the vtable order, so members must not be reordered or removed.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("5DCC57A6-3500-48A1-A2DB-E65329AC73CF")]
    public interface IFoldersTree {
        /// <summary>
        /// Vtable slots begin here. Visible's getter and setter each take one slot, in declaration
        /// order.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(201)]
        bool Visible { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(202)]
        bool AutoScroll { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(203)]
        bool AutoSize { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(204)]
        TxActiveFormBorderStyle AxBorderStyle { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(-518)]
        string Caption { get; set; }
        /// <summary>
        /// Color's getter and setter follow Caption's in the vtable, so inserting a member above
        /// them shifts every later slot.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-501)]
        uint Color { get; set; }
        
        /// <summary>
        /// The class members above must match this interface one for one, including DispIds,
        /// because the class forwards to it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [return: System.Runtime.InteropServices.ComAliasName("stdole.IFontDisp")]
        [System.Runtime.InteropServices.DispIdAttribute(-512)]
        stdole.IFontDisp get_Font() ;
        
        /// <summary>
        /// let_Font takes the slot after get_Font; all three Font methods share DispId -512 but
        /// hold separate vtable slots.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-512)]
        void let_Font([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.InteropServices.ComAliasName("stdole.IFontDisp")] stdole.IFontDisp Value) ;
        
        /// <summary>
        /// set_Font's ref parameter means the caller passes a reference to its variable, not just
        /// the font object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(-512)]
        void set_Font([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.InteropServices.ComAliasName("stdole.IFontDisp")] ref stdole.IFontDisp Value) ;
        [System.Runtime.InteropServices.DispIdAttribute(205)]
        bool KeyPreview { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(206)]
        int PixelsPerInch { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(207)]
        TxPrintScale PrintScale { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(208)]
        bool Scaled { get; set; }
        /// <summary>
        /// A getter-only property uses one vtable slot, so giving Active a setter here would shift
        /// every later member.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(209)]
        bool Active { get; }
        [System.Runtime.InteropServices.DispIdAttribute(210)]
        bool DropTarget { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(211)]
        string HelpFile { get; set; }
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
        [System.Runtime.InteropServices.DispIdAttribute(-514)]
        bool Enabled { get; set; }
        /// <summary>
        /// The Mailbox getter and setter hand over MailboxViewer interface pointers, not copies of
        /// that control.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(217)]
        MailboxViewer Mailbox { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(218)]
        MessagesList MessagesList { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(219)]
        int MailboxHandle { get; set; }
        
        /// <summary>
        /// Both this method and the class's version pass Index as a VARIANT by ref. For example,
        /// box 0 into an object variable, pass it, then read the same variable afterwards.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(220)]
        void GetFolderIndex([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object Index) ;
        /// <summary>
        /// GetSelfInterface is declared with get and set here too, so both accessors occupy vtable
        /// slots.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(221)]
        FoldersTree GetSelfInterface { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(222)]
        int FolderCount { get; set; }
        [System.Runtime.InteropServices.DispIdAttribute(223)]
        int FolderIndex { get; set; }
        /// <summary>
        /// FolderProperties moves a whole FolderProp as one record, using the Pack=4 layout, in
        /// each direction.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(224)]
        FolderProp FolderProperties { get; set; }
        
        /// <summary>
        /// ShowFolderProp takes its slot after the FolderProperties accessors and before
        /// CreateFolder.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(225)]
        void ShowFolderProp() ;
        
        /// <summary>
        /// CreateFolder is the last vtable member, so new members can only be appended after it
        /// without moving existing slots.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(226)]
        void CreateFolder([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Value) ;
    }
    
    /// <summary>
    /// InterfaceIsIDispatch means events arrive only through IDispatch.Invoke by DispId; the ids
    /// below, not the method order, route each event.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("A02C02C7-C694-4563-B346-F4CCDFD1FEB9")]
    public interface IFoldersTreeEvents {
        
        /// <summary>
        /// PreserveSig keeps any returned HRESULT from being turned into an exception, so a failing
        /// handler does not raise back into the component.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(201)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        void OnActivate() ;
        
        /// <summary>
        /// The event DispIds run 201 through 208 and must match the ids the control fires. They
        /// never clash with IFoldersTree's ids because they belong to a separate interface.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(202)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        void OnClick() ;
        
        /// <summary>
        /// OnCreate at 203, like the other no-argument events, delivers nothing but the
        /// notification itself.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(203)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        void OnCreate() ;
        
        [System.Runtime.InteropServices.DispIdAttribute(204)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        void OnDblClick() ;
        
        /// <summary>
        /// OnDestroy is 205 and OnDeactivate is 206; a handler is chosen by these numbers, not by
        /// the names.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(205)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        void OnDestroy() ;
        
        [System.Runtime.InteropServices.DispIdAttribute(206)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        void OnDeactivate() ;
        
        /// <summary>
        /// Key is passed by reference, so a handler can change or clear the key code and the
        /// component sees the new value after the event returns.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(207)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        void OnKeyPress([System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute()] ref short Key) ;
        
        /// <summary>
        /// OnPaint, DispId 208, is the last event and takes no arguments.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(208)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall | System.Runtime.CompilerServices.MethodImplOptions.PreserveSig)]
        void OnPaint() ;
    }
    
    /// <summary>
    /// ComVisible false keeps these delegates out of any exported type library; they exist only for
    /// managed event subscription.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IFoldersTreeEvents_OnActivateEventHandler();
    
    /// <summary>
    /// Each no-argument event has a delegate of its own type, so a method subscribed to several
    /// events needs one delegate instance per type.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IFoldersTreeEvents_OnClickEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IFoldersTreeEvents_OnCreateEventHandler();
    
    /// <summary>
    /// The double-click delegate takes no arguments, matching OnDblClick at DispId 204.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IFoldersTreeEvents_OnDblClickEventHandler();
    
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IFoldersTreeEvents_OnDeactivateEventHandler();
    
    /// <summary>
    /// The destroy delegate also takes no arguments; its position among these declarations has no
    /// effect on routing.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IFoldersTreeEvents_OnDestroyEventHandler();
    
    /// <summary>
    /// The ref parameter mirrors OnKeyPress so a managed handler's change to Key flows back to the
    /// control.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IFoldersTreeEvents_OnKeyPressEventHandler([System.Runtime.InteropServices.InAttribute(), System.Runtime.InteropServices.OutAttribute()] ref short Key);
    
    /// <summary>
    /// The paint delegate takes no arguments, matching OnPaint at DispId 208.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void IFoldersTreeEvents_OnPaintEventHandler();
}
