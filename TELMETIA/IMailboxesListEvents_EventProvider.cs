/*
 * Bridges events raised by a COM object's connection point to .NET delegates, one add_ and remove_
 * pair per event. Each add_ call finds the connection point on the wrapped container the first
 * time it is needed, creates a fresh sink helper, registers it with Advise and keeps the returned
 * cookie with the delegate in a shared list. The matching remove_ call finds the first sink whose
 * delegate for that event equals the handler, drops it from the list and calls Unadvise with its
 * cookie. When the list had one entry, the connection point is released and both fields are reset,
 * so the next subscription starts again from Init. Every add and remove locks on the instance, so
 * one thread at a time changes the list and the connection point.
 */
namespace TELMETIA
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    internal sealed partial class IMailboxesListEvents_EventProvider : IMailboxesListEvents_Event, IDisposable
    {
        // Reference to the IConnectionPointContainer
        private IConnectionPointContainer m_ConnectionPointContainer;
        // Array of event sink helpers (IMailboxesListEvents implementations).
        private ArrayList m_aEventSinkHelpers = null;
        // Connection point for the IMailboxesListEvents sinks.
        private IConnectionPoint m_ConnectionPoint = null;

        /// <summary>
        /// Looks up the connection point for the event interface on the container passed to the
        /// constructor, then creates an empty sink list. Only the add_ methods call it, while
        /// holding the lock and only when m_ConnectionPoint is null. The remove_ methods later
        /// clear both fields together, so the pair is set and reset as a unit.
        /// </summary>
        void Init()
        {
            // Receives the connection point from the out parameter below; it is copied to the
            // field only after the lookup returns.
            IConnectionPoint connectionPoint = null;

            // Interface identifier of the outgoing event interface, built from its 16 raw bytes;
            // FindConnectionPoint matches against it.
            Guid guid = new Guid(new byte[] { 186, 94, 175, 140, 102, 108, 130, 66, 156, 6, 159, 136, 107, 230, 21, 9 });
            // The GUID is passed by reference as the COM signature requires; a failing HRESULT
            // from the container surfaces as an exception, and then neither field below is
            // assigned.
            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
            // Assigned only after a successful lookup, so a failed Init leaves m_ConnectionPoint
            // null and the next add_ call tries again.
            m_ConnectionPoint = connectionPoint;

            // Create the sink helper array.
            m_aEventSinkHelpers = new ArrayList();
        }

        // add/remove functions for the OnActivate event.
        public void add_OnActivate(IMailboxesListEvents_OnActivateEventHandler handler)
        {
            // Locking on the instance makes the null check, Init and the list update one step for
            // concurrent subscribers, and keeps them apart from any remove_ call.
            lock (this)
            {
                // Null before the first subscription and again after the last one was removed; in
                // both cases the connection point has to be looked up again.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                // Create a new sink and put it in the helper array.
                IMailboxesListEvents_SinkHelper EvSink = new IMailboxesListEvents_SinkHelper();
                // Every subscription gets its own sink and its own Advise registration; adding the
                // same handler twice gives two sinks with two cookies, each ended by its own
                // remove_OnActivate call.
                int cookie = 0;
                // Advise registers the sink with the COM source and returns a cookie naming this
                // registration; if it throws, the sink never reaches the list.
                m_ConnectionPoint.Advise(EvSink, out cookie);
                // The cookie is stored on the sink because Unadvise in remove_OnActivate needs
                // exactly this value to end the registration.
                EvSink.m_dwCookie = cookie;
                // This sink carries the OnActivate handler; remove_OnActivate looks at this field
                // alone when matching.
                EvSink.m_OnActivateDelegate = handler;
                // Added only after Advise returned, so each sink in the list holds the cookie of a
                // registration.
                m_aEventSinkHelpers.Add(EvSink);
            }
        }

        /// <summary>
        /// Ends the first subscription whose OnActivate delegate equals the handler; a handler that
        /// was never added, or a call before any add, leaves everything as it was.
        /// </summary>
        public void remove_OnActivate(IMailboxesListEvents_OnActivateEventHandler handler)
        {
            // Same lock as the add_ methods, so a sink cannot be added while this loop walks the
            // list.
            lock (this)
            {
                // Null before the first add or after the last sink was removed; there is then
                // nothing to Unadvise.
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }

                int cookie = 0;
                // Count is read once before the loop. This holds only because the loop breaks
                // right after RemoveAt, so the shortened list is never indexed again.
                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    // Obtain the cookie and delegate from the helper object.
                    IMailboxesListEvents_SinkHelper EvSink = (IMailboxesListEvents_SinkHelper)m_aEventSinkHelpers[index];
                    // Read for every sink visited, but used only for the one that matches below.
                    cookie = EvSink.m_dwCookie;
                    // Delegate Equals compares target and method, so a newly built delegate for
                    // the same method on the same object matches; the null check skips sinks whose
                    // OnActivate delegate is unset.
                    if (EvSink.m_OnActivateDelegate != null && EvSink.m_OnActivateDelegate.Equals(handler))
                    {
                        // Remove the sink from the array.
                        m_aEventSinkHelpers.RemoveAt(index);
                        // Unadvise with the stored cookie tells the COM source to stop calling
                        // this sink.
                        m_ConnectionPoint.Unadvise(cookie);

                        // count is the size before RemoveAt, so 1 means the list is now empty.
                        // With two sinks, count is 2 and the connection point stays for the one
                        // left; removing that one later sees count 1.
                        if (count == 1)
                        {
                            // Release the connection point.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            // Resetting both fields restores the state Init starts from: the next
                            // add_ call looks the connection point up again, and until then
                            // remove_ calls return early.
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }

                        // Stops at the first match, so one call removes one subscription even if
                        // the handler was added several times.
                        break;
                    }
                }
            }
        }
        // add/remove functions for the OnClick event.
        public void add_OnClick(IMailboxesListEvents_OnClickEventHandler handler)
        {
            // Serializes this subscription against every other add_ and remove_ call on the same
            // provider.
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    // Shared by all events: whichever add_ runs first creates the connection point
                    // and list that every later event uses.
                    Init();
                }

                // Create a new sink and put it in the helper array.
                IMailboxesListEvents_SinkHelper EvSink = new IMailboxesListEvents_SinkHelper();
                // Starts at zero and is overwritten by Advise through the out parameter.
                int cookie = 0;
                // Registers this sink as its own listener; the source now holds one registration
                // per subscribed handler, across all events.
                m_ConnectionPoint.Advise(EvSink, out cookie);
                // Kept so remove_OnClick can end exactly this registration.
                EvSink.m_dwCookie = cookie;
                // Only the OnClick delegate is assigned on this sink, which is how remove_OnClick
                // picks it out from sinks of other events.
                EvSink.m_OnClickDelegate = handler;
                m_aEventSinkHelpers.Add(EvSink);
            }
        }

        /// <summary>
        /// Removes one OnClick subscription. If handler A was added twice, the list holds [A, A];
        /// the first call matches index 0 with count 2 and keeps the connection point, the second
        /// sees count 1 and releases it.
        /// </summary>
        public void remove_OnClick(IMailboxesListEvents_OnClickEventHandler handler)
        {
            lock (this)
            {
                // No sinks exist, so there is nothing to unregister and the call is a no-op.
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }

                int cookie = 0;
                int count = m_aEventSinkHelpers.Count;
                // Linear scan in subscription order, so the oldest matching sink is the one
                // removed.
                for (int index = 0; index < count; index++)
                {
                    // Obtain the cookie and delegate from the helper object.
                    IMailboxesListEvents_SinkHelper EvSink = (IMailboxesListEvents_SinkHelper)m_aEventSinkHelpers[index];
                    cookie = EvSink.m_dwCookie;
                    // Sinks added for other events have no OnClick delegate assigned here, so the
                    // null check passes over them.
                    if (EvSink.m_OnClickDelegate != null && EvSink.m_OnClickDelegate.Equals(handler))
                    {
                        // Remove the sink from the array.
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(cookie);

                        // True only when this sink was the last one of any event, since the list
                        // is shared across all events.
                        if (count == 1)
                        {
                            // Release the connection point.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            // Cleared after ReleaseComObject so no later call uses the released
                            // connection point.
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }

                        break;
                    }
                }
            }
        }
        // add/remove functions for the OnCreate event.
        public void add_OnCreate(IMailboxesListEvents_OnCreateEventHandler handler)
        {
            // Lock held through Init, Advise and Add so the list and connection point stay
            // consistent.
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                // Create a new sink and put it in the helper array.
                IMailboxesListEvents_SinkHelper EvSink = new IMailboxesListEvents_SinkHelper();
                int cookie = 0;
                // On failure the exception leaves the lock and no sink is added, although Init may
                // already have run.
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnCreateDelegate = handler;
                // The list keeps the sink reachable, so its cookie and delegate are still there
                // when remove_OnCreate runs.
                m_aEventSinkHelpers.Add(EvSink);
            }
        }

        /// <summary>
        /// Ends one OnCreate subscription. With sinks [X, Y, Z] and Y matching, index 1 is removed
        /// and Z shifts into it; count is still 3, but the break prevents reading index 2 of the
        /// two-item list.
        /// </summary>
        public void remove_OnCreate(IMailboxesListEvents_OnCreateEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }

                int cookie = 0;
                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    // Obtain the cookie and delegate from the helper object.
                    IMailboxesListEvents_SinkHelper EvSink = (IMailboxesListEvents_SinkHelper)m_aEventSinkHelpers[index];
                    cookie = EvSink.m_dwCookie;
                    // Only sinks that carry an OnCreate delegate can match; sinks for other events
                    // stay in the list.
                    if (EvSink.m_OnCreateDelegate != null && EvSink.m_OnCreateDelegate.Equals(handler))
                    {
                        // Remove the sink from the array.
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(cookie);

                        // Removing one of several sinks keeps the connection point open for those
                        // that remain.
                        if (count == 1)
                        {
                            // Release the connection point.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }

                        break;
                    }
                }
            }
        }
        // add/remove functions for the OnDblClick event.
        public void add_OnDblClick(IMailboxesListEvents_OnDblClickEventHandler handler)
        {
            // Lock on the provider itself, shared with every other add_ and remove_ method.
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                // Create a new sink and put it in the helper array.
                IMailboxesListEvents_SinkHelper EvSink = new IMailboxesListEvents_SinkHelper();
                int cookie = 0;
                // Each OnDblClick subscription gets a separate cookie from the source.
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnDblClickDelegate = handler;
                m_aEventSinkHelpers.Add(EvSink);
            }
        }

        /// <summary>
        /// Removes the first sink whose OnDblClick delegate equals the handler; an unknown handler
        /// leaves the list unchanged.
        /// </summary>
        public void remove_OnDblClick(IMailboxesListEvents_OnDblClickEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }

                int cookie = 0;
                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    // Obtain the cookie and delegate from the helper object.
                    IMailboxesListEvents_SinkHelper EvSink = (IMailboxesListEvents_SinkHelper)m_aEventSinkHelpers[index];
                    cookie = EvSink.m_dwCookie;
                    if (EvSink.m_OnDblClickDelegate != null && EvSink.m_OnDblClickDelegate.Equals(handler))
                    {
                        // Remove the sink from the array.
                        m_aEventSinkHelpers.RemoveAt(index);
                        // Unregisters by cookie, the value Advise returned for this sink in
                        // add_OnDblClick.
                        m_ConnectionPoint.Unadvise(cookie);

                        if (count == 1)
                        {
                            // Release the connection point.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }

                        break;
                    }
                }
            }
        }
        // add/remove functions for the OnDestroy event.
        public void add_OnDestroy(IMailboxesListEvents_OnDestroyEventHandler handler)
        {
            // Same pattern for OnDestroy: set up on demand, then one sink per handler.
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                // Create a new sink and put it in the helper array.
                IMailboxesListEvents_SinkHelper EvSink = new IMailboxesListEvents_SinkHelper();
                int cookie = 0;
                // A failing Advise throws before the cookie or delegate is stored, so no sink is
                // kept.
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                EvSink.m_OnDestroyDelegate = handler;
                m_aEventSinkHelpers.Add(EvSink);
            }
        }

        /// <summary>
        /// A call before any subscription hits the null list and returns.
        /// </summary>
        public void remove_OnDestroy(IMailboxesListEvents_OnDestroyEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }

                int cookie = 0;
                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    // Obtain the cookie and delegate from the helper object.
                    IMailboxesListEvents_SinkHelper EvSink = (IMailboxesListEvents_SinkHelper)m_aEventSinkHelpers[index];
                    cookie = EvSink.m_dwCookie;
                    if (EvSink.m_OnDestroyDelegate != null && EvSink.m_OnDestroyDelegate.Equals(handler))
                    {
                        // Remove the sink from the array.
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(cookie);

                        // count is 1 only if this OnDestroy sink was the sole entry left among all
                        // events.
                        if (count == 1)
                        {
                            // Release the connection point.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }

                        break;
                    }
                }
            }
        }
        // add/remove functions for the OnDeactivate event.
        public void add_OnDeactivate(IMailboxesListEvents_OnDeactivateEventHandler handler)
        {
            // Lock taken before reading m_ConnectionPoint so two first subscribers cannot both run
            // Init.
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                // Create a new sink and put it in the helper array.
                IMailboxesListEvents_SinkHelper EvSink = new IMailboxesListEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                // The sink delivers to this handler; its other delegate fields are left as they
                // were.
                EvSink.m_OnDeactivateDelegate = handler;
                m_aEventSinkHelpers.Add(EvSink);
            }
        }

        /// <summary>
        /// Ends one OnDeactivate subscription and, if it was the last sink, releases the connection
        /// point.
        /// </summary>
        public void remove_OnDeactivate(IMailboxesListEvents_OnDeactivateEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }

                int cookie = 0;
                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    // Obtain the cookie and delegate from the helper object.
                    IMailboxesListEvents_SinkHelper EvSink = (IMailboxesListEvents_SinkHelper)m_aEventSinkHelpers[index];
                    cookie = EvSink.m_dwCookie;
                    if (EvSink.m_OnDeactivateDelegate != null && EvSink.m_OnDeactivateDelegate.Equals(handler))
                    {
                        // Remove the sink from the array.
                        m_aEventSinkHelpers.RemoveAt(index);
                        // Called after RemoveAt while the connection point is still held; it is
                        // released only below, if the list is empty.
                        m_ConnectionPoint.Unadvise(cookie);

                        if (count == 1)
                        {
                            // Release the connection point.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }

                        break;
                    }
                }
            }
        }
        // add/remove functions for the OnKeyPress event.
        public void add_OnKeyPress(IMailboxesListEvents_OnKeyPressEventHandler handler)
        {
            // Serializes with every other subscription change on this provider.
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                // Create a new sink and put it in the helper array.
                IMailboxesListEvents_SinkHelper EvSink = new IMailboxesListEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                // Delegate stored with the cookie so the two can be found together on removal.
                EvSink.m_OnKeyPressDelegate = handler;
                m_aEventSinkHelpers.Add(EvSink);
            }
        }

        /// <summary>
        /// Matches on the OnKeyPress delegate only and removes at most one sink.
        /// </summary>
        public void remove_OnKeyPress(IMailboxesListEvents_OnKeyPressEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }

                int cookie = 0;
                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    // Obtain the cookie and delegate from the helper object.
                    IMailboxesListEvents_SinkHelper EvSink = (IMailboxesListEvents_SinkHelper)m_aEventSinkHelpers[index];
                    cookie = EvSink.m_dwCookie;
                    if (EvSink.m_OnKeyPressDelegate != null && EvSink.m_OnKeyPressDelegate.Equals(handler))
                    {
                        // Remove the sink from the array.
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(cookie);

                        // When the last sink is removed, the next add_ call starts over from Init.
                        if (count == 1)
                        {
                            // Release the connection point.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }

                        break;
                    }
                }
            }
        }
        // add/remove functions for the OnPaint event.
        public void add_OnPaint(IMailboxesListEvents_OnPaintEventHandler handler)
        {
            // OnPaint follows the same lazy setup and one-sink-per-handler scheme.
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                // Create a new sink and put it in the helper array.
                IMailboxesListEvents_SinkHelper EvSink = new IMailboxesListEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                // Sets the OnPaint slot on a fresh sink; remove_OnPaint matches on this slot.
                EvSink.m_OnPaintDelegate = handler;
                m_aEventSinkHelpers.Add(EvSink);
            }
        }

        /// <summary>
        /// Removes the oldest OnPaint sink whose delegate equals the handler.
        /// </summary>
        public void remove_OnPaint(IMailboxesListEvents_OnPaintEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }

                int cookie = 0;
                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    // Obtain the cookie and delegate from the helper object.
                    IMailboxesListEvents_SinkHelper EvSink = (IMailboxesListEvents_SinkHelper)m_aEventSinkHelpers[index];
                    cookie = EvSink.m_dwCookie;
                    if (EvSink.m_OnPaintDelegate != null && EvSink.m_OnPaintDelegate.Equals(handler))
                    {
                        // Remove the sink from the array.
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(cookie);

                        if (count == 1)
                        {
                            // Release the connection point.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            // Null again so add_ calls take the Init path.
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }

                        break;
                    }
                }
            }
        }
        // add/remove functions for the OnMailboxChange event.
        public void add_OnMailboxChange(IMailboxesListEvents_OnMailboxChangeEventHandler handler)
        {
            // Lock shared with all other add_ and remove_ methods.
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                // Create a new sink and put it in the helper array.
                IMailboxesListEvents_SinkHelper EvSink = new IMailboxesListEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                // Handler for OnMailboxChange stored next to its cookie.
                EvSink.m_OnMailboxChangeDelegate = handler;
                m_aEventSinkHelpers.Add(EvSink);
            }
        }

        /// <summary>
        /// One call ends one OnMailboxChange subscription; duplicates need one call each.
        /// </summary>
        public void remove_OnMailboxChange(IMailboxesListEvents_OnMailboxChangeEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }

                int cookie = 0;
                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    // Obtain the cookie and delegate from the helper object.
                    IMailboxesListEvents_SinkHelper EvSink = (IMailboxesListEvents_SinkHelper)m_aEventSinkHelpers[index];
                    cookie = EvSink.m_dwCookie;
                    if (EvSink.m_OnMailboxChangeDelegate != null && EvSink.m_OnMailboxChangeDelegate.Equals(handler))
                    {
                        // Remove the sink from the array.
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(cookie);

                        if (count == 1)
                        {
                            // Release the connection point.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            // List dropped with the connection point so the two fields stay in
                            // step.
                            m_aEventSinkHelpers = null;
                        }

                        break;
                    }
                }
            }
        }
        // add/remove functions for the OnListChange event.
        public void add_OnListChange(IMailboxesListEvents_OnListChangeEventHandler handler)
        {
            // Final event pair, same scheme: lock, set up if needed, then advise a new sink.
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }

                // Create a new sink and put it in the helper array.
                IMailboxesListEvents_SinkHelper EvSink = new IMailboxesListEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(EvSink, out cookie);
                EvSink.m_dwCookie = cookie;
                // The list now also holds this OnListChange sink, beside sinks for every other
                // event.
                EvSink.m_OnListChangeDelegate = handler;
                m_aEventSinkHelpers.Add(EvSink);
            }
        }

        /// <summary>
        /// Removes the first matching OnListChange sink; the connection point is released only if
        /// no sinks of any event remain.
        /// </summary>
        public void remove_OnListChange(IMailboxesListEvents_OnListChangeEventHandler handler)
        {
            lock (this)
            {
                if (m_aEventSinkHelpers == null)
                {
                    return;
                }

                int cookie = 0;
                int count = m_aEventSinkHelpers.Count;
                for (int index = 0; index < count; index++)
                {
                    // Obtain the cookie and delegate from the helper object.
                    IMailboxesListEvents_SinkHelper EvSink = (IMailboxesListEvents_SinkHelper)m_aEventSinkHelpers[index];
                    cookie = EvSink.m_dwCookie;
                    if (EvSink.m_OnListChangeDelegate != null && EvSink.m_OnListChangeDelegate.Equals(handler))
                    {
                        // Remove the sink from the array.
                        m_aEventSinkHelpers.RemoveAt(index);
                        m_ConnectionPoint.Unadvise(cookie);

                        if (count == 1)
                        {
                            // Release the connection point.
                            Marshal.ReleaseComObject(m_ConnectionPoint);
                            m_ConnectionPoint = null;
                            m_aEventSinkHelpers = null;
                        }

                        // Leaving the loop at once avoids indexing past the shortened list.
                        break;
                    }
                }
            }
        }
        // Constructor.
        public IMailboxesListEvents_EventProvider(Object container)
        {
            // The cast needs the container to implement IConnectionPointContainer; for a COM
            // object this is a QueryInterface, and an unsupported interface throws
            // InvalidCastException. The connection point itself is looked up later, by the first
            // add_ call.
            m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }

        // IDisposable.Dispose
        public void Dispose()
        {
            // Finds a non-public instance method named Finalize by reflection and invokes it now,
            // so its cleanup runs at Dispose time rather than when the garbage collector gets to
            // it.
            this.GetType().GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            // Finalize has already been invoked above, so the garbage collector is told not to run
            // it again for this object.
            GC.SuppressFinalize(this);
        }
    }
}
