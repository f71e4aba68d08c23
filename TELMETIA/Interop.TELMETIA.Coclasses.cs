/*
 * Gives each of four COM controls a creatable managed face: every coclass interface joins a
 * control's dual interface with an events interface. Its CoClass attribute lets C# code write new
 * FoldersTree() and get a FoldersTreeClass instance typed as that interface. The coclass interface
 * reuses the dual interface's GUID, as FoldersTree does with IFoldersTree, so a cast asks the
 * native object for that one interface. The hidden _Event interfaces carry the add_/remove_
 * subscription pairs. The ComEventInterface attribute on each names the source interface the
 * control calls back through and the provider type that carries out the subscriptions.
 */
namespace TELMETIA
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// Coclass interface of FoldersTreeClass: the control's dual interface together with its events.
    /// </summary>
    [ComImport, Guid("5DCC57A6-3500-48A1-A2DB-E65329AC73CF"), CoClass(typeof(FoldersTreeClass))]
    public interface FoldersTree : IFoldersTree, IFoldersTreeEvents_Event
    {
    }

    /// <summary>
    /// Coclass interface of MailboxViewerClass: the control's dual interface together with its events.
    /// </summary>
    [ComImport, Guid("21DE9B5B-5E11-4002-A640-DDD8D09EA7CC"), CoClass(typeof(MailboxViewerClass))]
    public interface MailboxViewer : IMailboxesList, IMailboxesListEvents_Event
    {
    }

    /// <summary>
    /// Coclass interface of MessageBrowserClass: the control's dual interface together with its events.
    /// </summary>
    [ComImport, Guid("624B3D80-B4A4-47E4-ACC3-16466C41F030"), CoClass(typeof(MessageBrowserClass))]
    public interface MessageBrowser : IMessageBrowser, IMessageBrowserEvents_Event
    {
    }

    /// <summary>
    /// Coclass interface of MessagesListClass: the control's dual interface together with its events.
    /// </summary>
    [ComImport, Guid("3ABF651A-7C8B-4234-B9E4-48A82BD18366"), CoClass(typeof(MessagesListClass))]
    public interface MessagesList : IMessagesList, IMessagesListEvents_Event
    {
    }

    /// <summary>
    /// Subscriptions to the IFoldersTreeEvents of a control: the runtime hands each add_ and remove_ call
    /// to IFoldersTreeEvents_EventProvider, which implements these methods.
    /// </summary>
    [ComEventInterface(typeof(IFoldersTreeEvents), typeof(IFoldersTreeEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface IFoldersTreeEvents_Event
    {
        /// <summary>
        /// Attaches a handler whose delegate takes no arguments; it answers OnActivate, which is
        /// DispId 201 in IFoldersTreeEvents and the first of the eight events this interface
        /// exposes.
        /// </summary>
        void add_OnActivate(IFoldersTreeEvents_OnActivateEventHandler handler);
        /// <summary>
        /// Detaches an OnActivate handler. It takes the same delegate type as add_OnActivate, so
        /// the handler that was attached is the one to pass back here.
        /// </summary>
        void remove_OnActivate(IFoldersTreeEvents_OnActivateEventHandler handler);
        void add_OnClick(IFoldersTreeEvents_OnClickEventHandler handler);
        void remove_OnClick(IFoldersTreeEvents_OnClickEventHandler handler);
        /// <summary>
        /// OnCreate and the events after it follow the same pattern: one add_ and one remove_ per
        /// event, each typed with that event's own delegate.
        /// </summary>
        void add_OnCreate(IFoldersTreeEvents_OnCreateEventHandler handler);
        void remove_OnCreate(IFoldersTreeEvents_OnCreateEventHandler handler);
        void add_OnDblClick(IFoldersTreeEvents_OnDblClickEventHandler handler);
        void remove_OnDblClick(IFoldersTreeEvents_OnDblClickEventHandler handler);
        /// <summary>
        /// OnDestroy is listed before OnDeactivate, which matches DispIds 205 and 206 in
        /// IFoldersTreeEvents.
        /// </summary>
        void add_OnDestroy(IFoldersTreeEvents_OnDestroyEventHandler handler);
        void remove_OnDestroy(IFoldersTreeEvents_OnDestroyEventHandler handler);
        void add_OnDeactivate(IFoldersTreeEvents_OnDeactivateEventHandler handler);
        void remove_OnDeactivate(IFoldersTreeEvents_OnDeactivateEventHandler handler);
        /// <summary>
        /// The OnKeyPress delegate takes ref short Key, so a subscribed handler can overwrite the
        /// key code that the control passed in.
        /// </summary>
        void add_OnKeyPress(IFoldersTreeEvents_OnKeyPressEventHandler handler);
        void remove_OnKeyPress(IFoldersTreeEvents_OnKeyPressEventHandler handler);
        /// <summary>
        /// OnPaint, DispId 208, closes the list, so a FoldersTree offers exactly these eight event
        /// pairs.
        /// </summary>
        void add_OnPaint(IFoldersTreeEvents_OnPaintEventHandler handler);
        void remove_OnPaint(IFoldersTreeEvents_OnPaintEventHandler handler);
    }

    /// <summary>
    /// Subscriptions to the IMailboxesListEvents of a control: the runtime hands each add_ and remove_ call
    /// to IMailboxesListEvents_EventProvider, which implements these methods.
    /// </summary>
    [ComEventInterface(typeof(IMailboxesListEvents), typeof(IMailboxesListEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface IMailboxesListEvents_Event
    {
        /// <summary>
        /// The mailbox list starts with the same eight events as the other controls, but each uses
        /// an IMailboxesListEvents delegate type. C# does not convert one delegate type to another,
        /// so a FoldersTree handler delegate cannot be passed here even when the signatures match.
        /// </summary>
        void add_OnActivate(IMailboxesListEvents_OnActivateEventHandler handler);
        void remove_OnActivate(IMailboxesListEvents_OnActivateEventHandler handler);
        void add_OnClick(IMailboxesListEvents_OnClickEventHandler handler);
        void remove_OnClick(IMailboxesListEvents_OnClickEventHandler handler);
        void add_OnCreate(IMailboxesListEvents_OnCreateEventHandler handler);
        void remove_OnCreate(IMailboxesListEvents_OnCreateEventHandler handler);
        void add_OnDblClick(IMailboxesListEvents_OnDblClickEventHandler handler);
        void remove_OnDblClick(IMailboxesListEvents_OnDblClickEventHandler handler);
        void add_OnDestroy(IMailboxesListEvents_OnDestroyEventHandler handler);
        void remove_OnDestroy(IMailboxesListEvents_OnDestroyEventHandler handler);
        void add_OnDeactivate(IMailboxesListEvents_OnDeactivateEventHandler handler);
        void remove_OnDeactivate(IMailboxesListEvents_OnDeactivateEventHandler handler);
        /// <summary>
        /// OnKeyPress here uses its own delegate type, which is distinct from the folders tree's
        /// key-press delegate.
        /// </summary>
        void add_OnKeyPress(IMailboxesListEvents_OnKeyPressEventHandler handler);
        void remove_OnKeyPress(IMailboxesListEvents_OnKeyPressEventHandler handler);
        void add_OnPaint(IMailboxesListEvents_OnPaintEventHandler handler);
        void remove_OnPaint(IMailboxesListEvents_OnPaintEventHandler handler);
        /// <summary>
        /// OnMailboxChange and OnListChange appear only on this interface. The other three event
        /// interfaces end at OnPaint, which gives ten pairs here against eight elsewhere.
        /// </summary>
        void add_OnMailboxChange(IMailboxesListEvents_OnMailboxChangeEventHandler handler);
        void remove_OnMailboxChange(IMailboxesListEvents_OnMailboxChangeEventHandler handler);
        /// <summary>
        /// OnListChange has a delegate type separate from OnMailboxChange's, so a single method
        /// that handles both needs one delegate instance of each type.
        /// </summary>
        void add_OnListChange(IMailboxesListEvents_OnListChangeEventHandler handler);
        void remove_OnListChange(IMailboxesListEvents_OnListChangeEventHandler handler);
    }

    /// <summary>
    /// Subscriptions to the IMessageBrowserEvents of a control: the runtime hands each add_ and remove_ call
    /// to IMessageBrowserEvents_EventProvider, which implements these methods.
    /// </summary>
    [ComEventInterface(typeof(IMessageBrowserEvents), typeof(IMessageBrowserEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface IMessageBrowserEvents_Event
    {
        /// <summary>
        /// The message browser exposes the same eight event names as the folders tree, each tied to
        /// an IMessageBrowserEvents delegate.
        /// </summary>
        void add_OnActivate(IMessageBrowserEvents_OnActivateEventHandler handler);
        void remove_OnActivate(IMessageBrowserEvents_OnActivateEventHandler handler);
        void add_OnClick(IMessageBrowserEvents_OnClickEventHandler handler);
        void remove_OnClick(IMessageBrowserEvents_OnClickEventHandler handler);
        void add_OnCreate(IMessageBrowserEvents_OnCreateEventHandler handler);
        void remove_OnCreate(IMessageBrowserEvents_OnCreateEventHandler handler);
        void add_OnDblClick(IMessageBrowserEvents_OnDblClickEventHandler handler);
        void remove_OnDblClick(IMessageBrowserEvents_OnDblClickEventHandler handler);
        /// <summary>
        /// Destroy and Deactivate appear here in the same order as in the other event interfaces.
        /// </summary>
        void add_OnDestroy(IMessageBrowserEvents_OnDestroyEventHandler handler);
        void remove_OnDestroy(IMessageBrowserEvents_OnDestroyEventHandler handler);
        void add_OnDeactivate(IMessageBrowserEvents_OnDeactivateEventHandler handler);
        void remove_OnDeactivate(IMessageBrowserEvents_OnDeactivateEventHandler handler);
        /// <summary>
        /// Subscribing here needs an IMessageBrowserEvents_OnKeyPressEventHandler instance. A
        /// lambda converts to it when its parameter list matches that delegate.
        /// </summary>
        void add_OnKeyPress(IMessageBrowserEvents_OnKeyPressEventHandler handler);
        void remove_OnKeyPress(IMessageBrowserEvents_OnKeyPressEventHandler handler);
        void add_OnPaint(IMessageBrowserEvents_OnPaintEventHandler handler);
        void remove_OnPaint(IMessageBrowserEvents_OnPaintEventHandler handler);
    }

    /// <summary>
    /// Subscriptions to the IMessagesListEvents of a control: the runtime hands each add_ and remove_ call
    /// to IMessagesListEvents_EventProvider, which implements these methods.
    /// </summary>
    [ComEventInterface(typeof(IMessagesListEvents), typeof(IMessagesListEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden), ComVisible(false)]
    public interface IMessagesListEvents_Event
    {
        /// <summary>
        /// The message list repeats the eight-event set. The coclass interface MessagesList
        /// inherits these pairs, so they can be reached from any MessagesList reference.
        /// </summary>
        void add_OnActivate(IMessagesListEvents_OnActivateEventHandler handler);
        void remove_OnActivate(IMessagesListEvents_OnActivateEventHandler handler);
        void add_OnClick(IMessagesListEvents_OnClickEventHandler handler);
        void remove_OnClick(IMessagesListEvents_OnClickEventHandler handler);
        void add_OnCreate(IMessagesListEvents_OnCreateEventHandler handler);
        void remove_OnCreate(IMessagesListEvents_OnCreateEventHandler handler);
        void add_OnDblClick(IMessagesListEvents_OnDblClickEventHandler handler);
        void remove_OnDblClick(IMessagesListEvents_OnDblClickEventHandler handler);
        /// <summary>
        /// OnDestroy takes its own delegate type here, just as it does in the other three
        /// interfaces.
        /// </summary>
        void add_OnDestroy(IMessagesListEvents_OnDestroyEventHandler handler);
        void remove_OnDestroy(IMessagesListEvents_OnDestroyEventHandler handler);
        void add_OnDeactivate(IMessagesListEvents_OnDeactivateEventHandler handler);
        void remove_OnDeactivate(IMessagesListEvents_OnDeactivateEventHandler handler);
        void add_OnKeyPress(IMessagesListEvents_OnKeyPressEventHandler handler);
        void remove_OnKeyPress(IMessagesListEvents_OnKeyPressEventHandler handler);
        /// <summary>
        /// OnPaint is the last pair; as in the other three interfaces, each add_ has a remove_ with
        /// the identical delegate type.
        /// </summary>
        void add_OnPaint(IMessagesListEvents_OnPaintEventHandler handler);
        void remove_OnPaint(IMessagesListEvents_OnPaintEventHandler handler);
    }
}
