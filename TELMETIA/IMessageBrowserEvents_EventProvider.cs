/*
 * Connects .NET event handlers to a COM object's outgoing event interface through the standard
 * connection-point mechanism. The constructor only keeps the object as an
 * IConnectionPointContainer, and the first add_ call runs Init, which looks up the connection
 * point and starts an empty list of sink helpers. Each add_ call creates one sink helper holding a
 * single handler, advises it on the connection point and stores the returned cookie on that
 * helper. Each remove_ call finds the first helper holding an equal handler, unadvises its cookie
 * and drops it; when the last helper goes, the connection point is released and both fields reset
 * to null, so a later add_ starts over through Init. All add_, remove_ and Dispose calls take the
 * monitor on the instance, so they do not interleave.
 */
namespace TELMETIA
{
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Threading;
    using System;

    /// <summary>
    /// Implements the event interface with eight add/remove pairs, one per event, all sharing the
    /// single connection point and helper list below.
    /// </summary>
    internal sealed class IMessageBrowserEvents_EventProvider : IMessageBrowserEvents_Event, IDisposable
    {
        /// <summary>
        /// Set once by the constructor and read only by Init, which may look up the connection
        /// point more than once over the object's life.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Helpers currently advised, in the order they were added; created by Init and set to null
        /// together with m_ConnectionPoint when the last one is removed, so null here means no
        /// connection is open.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null before the first add_ and again after the last remove_; any add_ that finds it null
        /// calls Init first.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;

        /// <summary>
        /// Fetches the connection point and starts a fresh, empty helper list. It is only called
        /// while m_ConnectionPoint is null, which is also when the list is null, so replacing the
        /// list never discards an advised helper.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            // Interface ID of the outgoing event interface in its 16-byte form;
            // FindConnectionPoint matches on this value.
            Guid guid = new Guid(new byte[] { 0xe7, 0x23, 0xd0, 0x91, 0x84, 0x8e, 0xa8, 0x43, 0x83, 0xb2, 0x56, 0xea, 0xce, 0xe4, 0x1f, 0xf8 });
            // A failing HRESULT from FindConnectionPoint becomes an exception, which leaves both
            // fields unchanged and propagates out of the calling add_ after its finally releases
            // the monitor.
            this.m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            this.m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        /// <summary>
        /// Adds one handler by giving it its own sink helper and its own advise cookie, so adding
        /// the same delegate twice makes two connections that each need their own remove_OnActivate
        /// call. Only m_OnActivateDelegate is set on the new helper; the helper's fields for the
        /// other events stay null.
        /// </summary>
        public void add_OnActivate(IMessageBrowserEvents_OnActivateEventHandler handler)
        {
            // Taking the monitor before the null check keeps two callers from both running Init or
            // adding to the list at once.
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    // The COM lookup runs only when the first handler arrives, or after every
                    // handler was removed and the connection released.
                    this.Init();
                }
                IMessageBrowserEvents_SinkHelper pUnkSink = new IMessageBrowserEvents_SinkHelper();
                int pdwCookie = 0;
                // Advise hands the sink to the COM object and returns the cookie that Unadvise
                // later needs to cut exactly this connection.
                this.m_ConnectionPoint.Advise(pUnkSink, out pdwCookie);
                // The cookie is kept on the helper itself because the remove_ methods find it by
                // walking the helper list, not through a separate map.
                pUnkSink.m_dwCookie = pdwCookie;
                pUnkSink.m_OnActivateDelegate = handler;
                this.m_aEventSinkHelpers.Add(pUnkSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Looks for the first helper whose m_OnActivateDelegate equals handler; Delegate.Equals
        /// compares target and method, so a separately created delegate for the same method on the
        /// same object also matches. A handler that was never added, or a call while no list
        /// exists, changes nothing and raises no error.
        /// </summary>
        public void remove_OnActivate(IMessageBrowserEvents_OnActivateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                // Null when nothing is advised, either before any add_ or after the last helper
                // was removed.
                if (this.m_aEventSinkHelpers != null)
                {
                    // count is read before the removal, so the count == 1 test below means the
                    // list held only this helper and is now empty.
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        IMessageBrowserEvents_SinkHelper helper = (IMessageBrowserEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        // The null check skips helpers created for other events, whose field for
                        // this event was never set.
                        if ((helper.m_OnActivateDelegate != null) && helper.m_OnActivateDelegate.Equals(handler))
                        {
                            // Removing inside the loop works only because the break below ends it
                            // before the shifted indices are used.
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            // Cuts only this helper's COM connection; other helpers on the same
                            // connection point keep receiving events.
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // Example: after add_OnClick and add_OnPaint the list holds 2 helpers;
                            // removing the click handler sees count 2 and keeps the connection,
                            // and removing the paint handler then sees count 1 and releases it.
                            if (count == 1)
                            {
                                // Drops the wrapper's reference to the connection point; nulling
                                // both fields afterwards makes the next add_ rebuild them through
                                // Init.
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // Only the first match is removed, so a handler added twice stays
                            // connected once.
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as add_OnActivate with the handler stored in m_OnClickDelegate; a click
        /// handler and an activate handler always live on separate helpers with separate cookies.
        /// </summary>
        public void add_OnClick(IMessageBrowserEvents_OnClickEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                IMessageBrowserEvents_SinkHelper pUnkSink = new IMessageBrowserEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(pUnkSink, out pdwCookie);
                pUnkSink.m_dwCookie = pdwCookie;
                pUnkSink.m_OnClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(pUnkSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Mirrors remove_OnActivate but matches only on m_OnClickDelegate, leaving helpers of
        /// every other event in place.
        /// </summary>
        public void remove_OnClick(IMessageBrowserEvents_OnClickEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        IMessageBrowserEvents_SinkHelper helper = (IMessageBrowserEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_OnClickDelegate != null) && helper.m_OnClickDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            // count covers helpers of every event, so the connection stays open
                            // here while any handler for another event is still advised.
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Stores the handler in m_OnCreateDelegate; otherwise the same as the other add_ methods,
        /// including the lazy Init under the monitor.
        /// </summary>
        public void add_OnCreate(IMessageBrowserEvents_OnCreateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                IMessageBrowserEvents_SinkHelper pUnkSink = new IMessageBrowserEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(pUnkSink, out pdwCookie);
                pUnkSink.m_dwCookie = pdwCookie;
                pUnkSink.m_OnCreateDelegate = handler;
                this.m_aEventSinkHelpers.Add(pUnkSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes the first helper whose m_OnCreateDelegate equals handler and unadvises its
        /// cookie, releasing the connection point if that helper was the last one of any event.
        /// </summary>
        public void remove_OnCreate(IMessageBrowserEvents_OnCreateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        IMessageBrowserEvents_SinkHelper helper = (IMessageBrowserEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_OnCreateDelegate != null) && helper.m_OnCreateDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Stores the handler in m_OnDblClickDelegate on a new helper with its own cookie.
        /// </summary>
        public void add_OnDblClick(IMessageBrowserEvents_OnDblClickEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                IMessageBrowserEvents_SinkHelper pUnkSink = new IMessageBrowserEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(pUnkSink, out pdwCookie);
                pUnkSink.m_dwCookie = pdwCookie;
                pUnkSink.m_OnDblClickDelegate = handler;
                this.m_aEventSinkHelpers.Add(pUnkSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same search, unadvise and release steps as the other remove_ methods, matching on
        /// m_OnDblClickDelegate.
        /// </summary>
        public void remove_OnDblClick(IMessageBrowserEvents_OnDblClickEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        IMessageBrowserEvents_SinkHelper helper = (IMessageBrowserEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_OnDblClickDelegate != null) && helper.m_OnDblClickDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Stores the handler in m_OnDestroyDelegate; calling this twice with one delegate advises
        /// two helpers.
        /// </summary>
        public void add_OnDestroy(IMessageBrowserEvents_OnDestroyEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                IMessageBrowserEvents_SinkHelper pUnkSink = new IMessageBrowserEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(pUnkSink, out pdwCookie);
                pUnkSink.m_dwCookie = pdwCookie;
                pUnkSink.m_OnDestroyDelegate = handler;
                this.m_aEventSinkHelpers.Add(pUnkSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches on m_OnDestroyDelegate; if the list is null or no helper matches, the call
        /// returns without effect.
        /// </summary>
        public void remove_OnDestroy(IMessageBrowserEvents_OnDestroyEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        IMessageBrowserEvents_SinkHelper helper = (IMessageBrowserEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_OnDestroyDelegate != null) && helper.m_OnDestroyDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Stores the handler in m_OnDeactivateDelegate on a new helper, running Init first if no
        /// connection is open.
        /// </summary>
        public void add_OnDeactivate(IMessageBrowserEvents_OnDeactivateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                IMessageBrowserEvents_SinkHelper pUnkSink = new IMessageBrowserEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(pUnkSink, out pdwCookie);
                pUnkSink.m_dwCookie = pdwCookie;
                pUnkSink.m_OnDeactivateDelegate = handler;
                this.m_aEventSinkHelpers.Add(pUnkSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches on m_OnDeactivateDelegate and removes only the first equal handler.
        /// </summary>
        public void remove_OnDeactivate(IMessageBrowserEvents_OnDeactivateEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        IMessageBrowserEvents_SinkHelper helper = (IMessageBrowserEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_OnDeactivateDelegate != null) && helper.m_OnDeactivateDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Stores the handler in m_OnKeyPressDelegate on a new helper with its own cookie.
        /// </summary>
        public void add_OnKeyPress(IMessageBrowserEvents_OnKeyPressEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                IMessageBrowserEvents_SinkHelper pUnkSink = new IMessageBrowserEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(pUnkSink, out pdwCookie);
                pUnkSink.m_dwCookie = pdwCookie;
                pUnkSink.m_OnKeyPressDelegate = handler;
                this.m_aEventSinkHelpers.Add(pUnkSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches on m_OnKeyPressDelegate; the connection point is released only when this removal
        /// empties the shared list.
        /// </summary>
        public void remove_OnKeyPress(IMessageBrowserEvents_OnKeyPressEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        IMessageBrowserEvents_SinkHelper helper = (IMessageBrowserEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_OnKeyPressDelegate != null) && helper.m_OnKeyPressDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Stores the handler in m_OnPaintDelegate on a new helper with its own cookie.
        /// </summary>
        public void add_OnPaint(IMessageBrowserEvents_OnPaintEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }
                IMessageBrowserEvents_SinkHelper pUnkSink = new IMessageBrowserEvents_SinkHelper();
                int pdwCookie = 0;
                this.m_ConnectionPoint.Advise(pUnkSink, out pdwCookie);
                pUnkSink.m_dwCookie = pdwCookie;
                pUnkSink.m_OnPaintDelegate = handler;
                this.m_aEventSinkHelpers.Add(pUnkSink);
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Matches on m_OnPaintDelegate, following the same removal rules as the other remove_
        /// methods.
        /// </summary>
        public void remove_OnPaint(IMessageBrowserEvents_OnPaintEventHandler handler)
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int count = this.m_aEventSinkHelpers.Count;
                    for (int i = 0; i < count; i++)
                    {
                        IMessageBrowserEvents_SinkHelper helper = (IMessageBrowserEvents_SinkHelper) this.m_aEventSinkHelpers[i];
                        if ((helper.m_OnPaintDelegate != null) && helper.m_OnPaintDelegate.Equals(handler))
                        {
                            this.m_aEventSinkHelpers.RemoveAt(i);
                            this.m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                            if (count == 1)
                            {
                                Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Keeps the container only; no COM call happens until the first add_. The cast throws
        /// InvalidCastException when the object does not expose IConnectionPointContainer.
        /// </summary>
        public IMessageBrowserEvents_EventProvider(object container)
        {
            this.m_ConnectionPointContainer = (IConnectionPointContainer) container;
        }

        /// <summary>
        /// Unadvises every sink still connected and releases the connection point, as the other
        /// providers' finalizers do.
        /// </summary>
        public void Dispose()
        {
            // Uses the same monitor as the add_ and remove_ methods, so cleanup never runs in the
            // middle of an advise or unadvise.
            lock (this)
            {
                // The lambda supplies each stored entry's cookie, because the list holds untyped
                // entries that must be cast back to the sink helper type.
                EventProviderCleanup.Release(m_ConnectionPoint, m_aEventSinkHelpers, helper => ((IMessageBrowserEvents_SinkHelper)helper).m_dwCookie);
            }
            // Tells the runtime not to run a finalizer for this object once Dispose has done the
            // cleanup.
            GC.SuppressFinalize(this);
        }
    }
}
