namespace TELMETIA
{
    /// <summary>
    /// This class contains an event provider helper object that uses the IConnectionPoint
    /// interface to listen to events from the IMessagesListEvents_Event source.
    /// </summary>
    internal sealed partial class IMessagesListEvents_EventProvider : IMessagesListEvents_Event, global::System.IDisposable
    {

        // Connection Point Container object for the connectable object
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

        // ArrayList to hold a collection of the active event sinks
        private global::System.Collections.ArrayList m_aEventSinkHelpers;

        // Connection Point object for this connectable object
        private global::System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        
        #region Constructor

        /// <summary>
        /// Constructor for the event provider helper.
        /// </summary>
        /// 
        /// <remarks>
        /// This constructor queries the connectable object for it's IConnectionPointContainer interface and
        /// stores the interface pointer in a private member variable.
        /// </remarks>
        /// 
        /// <param name="pUnkCP">Pointer to connectable object's IUnknown interface</param>
        public IMessagesListEvents_EventProvider(object pUnkCP)
        {
            // The cast is a COM QueryInterface for IConnectionPointContainer, so an object that
            // lacks it throws InvalidCastException here. No connection point is looked up yet;
            // that waits until the first handler is added.
            this.m_ConnectionPointContainer = (global::System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)pUnkCP;
        }

        #endregion

        #region Private Initializer

        /// <summary>
        /// Runs only under the lock and only while m_ConnectionPoint is null. That happens on the
        /// first add, and again after the last sink was removed and both fields were cleared. It
        /// always starts a new, empty sink list.
        /// </summary>
        private void Init()
        {
            global::System.Runtime.InteropServices.ComTypes.IConnectionPoint connectionPoint = null;
            // These sixteen bytes are the interface ID of the event interface whose connection
            // point is requested. The Guid(byte[]) constructor reads the first three fields
            // little-endian, so the byte order differs from the textual form of the GUID.
            global::System.Guid guid = new System.Guid(
                new byte[] { 
                0x03, 0x80, 0x8B, 0x29, 0x06, 0x02, 0x47, 0x4F, 0x8A, 0xFE, 0x37, 0xC8, 0x4D, 0x44, 0xF1, 0xE6
            });
            // If the container has no such connection point, this call throws. m_ConnectionPoint
            // then stays null, so the next add calls Init again.
            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;

            // Initialize the ArrayList to be used to store active event sink helpers.
            this.m_aEventSinkHelpers = new global::System.Collections.ArrayList();
        }

        #endregion

        #region IMessagesListEvents_EventProvider Members

        /// <summary>
        /// Every add makes its own sink and its own Advise connection, even for a delegate that is
        /// already subscribed, so each add needs its own remove. All eight events share one sink
        /// list and one connection point.
        /// </summary>
        public void add_OnActivate(IMessagesListEvents_OnActivateEventHandler OnActivate)
        {
            // Locks on the provider itself, so add, remove and the lazy Init never interleave. Any
            // other code that locks this object contends with them.
            global::System.Threading.Monitor.Enter(this);
            try
            {
                // Connects lazily, and connects again after the last remove released the
                // connection point.
                if (m_ConnectionPoint == null)
                {
                    this.Init();
                }

                // Create a new sink, sinkHelper, and AddRef it
                IMessagesListEvents_SinkHelper sinkHelper = new IMessagesListEvents_SinkHelper();

                // The cookie returned by Advise names this one connection, and Unadvise needs it
                // later. Advise runs before the sink joins the list, so if Advise throws, the list
                // is unchanged and there is no cookie to clean up.
                int cookie = 0;

                // Unsafe call into server
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);

                // Store the cookie inside our sinkHelper object
                sinkHelper.m_dwCookie = cookie;

                // and add our delegate to our sinkHelper object
                sinkHelper.m_OnActivateDelegate = OnActivate;

                // and add the helper to our collection
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                global::System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Removes at most one sink: the first one whose OnActivate delegate equals the handler.
        /// Delegate equality compares target and method, so a new delegate for the same method on
        /// the same object still matches. If the handler was never added, or the list is null,
        /// nothing changes.
        /// </summary>
        public void remove_OnActivate(IMessagesListEvents_OnActivateEventHandler OnActivate)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                // The list is null before the first add and after the last sink was removed.
                if (this.m_aEventSinkHelpers != null)
                {
                    // The count is taken before RemoveAt, and the loop breaks right after it, so
                    // the shrunken list is never indexed. A count of one means the sink being
                    // removed is the last one for any event, not only this one.
                    int sinkCount = this.m_aEventSinkHelpers.Count;

                    for (int i = 0; i < sinkCount; i++)
                    {
                        // Sinks made for other events hold a null OnActivate delegate and are
                        // skipped. A matching sink leaves the list before Unadvise runs, so if
                        // Unadvise throws, the sink stays out of the list and the finally block
                        // still releases the lock.
                        IMessagesListEvents_SinkHelper sinkHelper = (IMessagesListEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // compare the delegates
                        if ((sinkHelper.m_OnActivateDelegate != null) && sinkHelper.m_OnActivateDelegate.Equals(OnActivate))
                        {
                            // remove sinkHelper
                            this.m_aEventSinkHelpers.RemoveAt(i);

                            // Unsafe call
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

                            // were done
                            if (sinkCount == 1)
                            {
                                // With no sinks left, the connection point's runtime callable
                                // wrapper is released and both fields are cleared. The container
                                // is kept, so a later add can run Init and connect again.
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
                                this.m_ConnectionPoint = null;
                                this.m_aEventSinkHelpers = null;
                            }
                            // Stops after the first match, so a handler added twice needs two
                            // removes.
                            break;
                        }
                    }
                }
            }
            finally
            {
                global::System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as add_OnActivate; the new sink carries only the OnClick delegate.
        /// </summary>
        public void add_OnClick(IMessagesListEvents_OnClickEventHandler OnClick)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    this.Init();
                }

                // Create a new sink, sinkHelper, and AddRef it
                IMessagesListEvents_SinkHelper sinkHelper = new IMessagesListEvents_SinkHelper();

                int cookie = 0;

                // Unsafe call into server
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);

                // Store the cookie inside our sinkHelper object
                sinkHelper.m_dwCookie = cookie;

                // and add our delegate to our sinkHelper object
                sinkHelper.m_OnClickDelegate = OnClick;

                // and add the helper to our collection
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                global::System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as remove_OnActivate, matching on the OnClick delegate only. The release
        /// still waits until no sink for any event remains.
        /// </summary>
        public void remove_OnClick(IMessagesListEvents_OnClickEventHandler OnClick)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int sinkCount = this.m_aEventSinkHelpers.Count;

                    for (int i = 0; i < sinkCount; i++)
                    {
                        IMessagesListEvents_SinkHelper sinkHelper = (IMessagesListEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // compare the delegates
                        if ((sinkHelper.m_OnClickDelegate != null) && sinkHelper.m_OnClickDelegate.Equals(OnClick))
                        {
                            // remove sinkHelper
                            this.m_aEventSinkHelpers.RemoveAt(i);

                            // Unsafe call
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

                            // were done
                            if (sinkCount == 1)
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
                global::System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as add_OnActivate; the new sink carries only the OnCreate delegate.
        /// </summary>
        public void add_OnCreate(IMessagesListEvents_OnCreateEventHandler OnCreate)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    this.Init();
                }

                // Create a new sink, sinkHelper, and AddRef it
                IMessagesListEvents_SinkHelper sinkHelper = new IMessagesListEvents_SinkHelper();

                int cookie = 0;

                // Unsafe call into server
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);

                // Store the cookie inside our sinkHelper object
                sinkHelper.m_dwCookie = cookie;

                // and add our delegate to our sinkHelper object
                sinkHelper.m_OnCreateDelegate = OnCreate;

                // and add the helper to our collection
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                global::System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as remove_OnActivate, matching on the OnCreate delegate only. The release
        /// still waits until no sink for any event remains.
        /// </summary>
        public void remove_OnCreate(IMessagesListEvents_OnCreateEventHandler OnCreate)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int sinkCount = this.m_aEventSinkHelpers.Count;

                    for (int i = 0; i < sinkCount; i++)
                    {
                        IMessagesListEvents_SinkHelper sinkHelper = (IMessagesListEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // compare the delegates
                        if ((sinkHelper.m_OnCreateDelegate != null) && sinkHelper.m_OnCreateDelegate.Equals(OnCreate))
                        {
                            // remove sinkHelper
                            this.m_aEventSinkHelpers.RemoveAt(i);

                            // Unsafe call
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

                            // were done
                            if (sinkCount == 1)
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
                global::System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as add_OnActivate; the new sink carries only the OnDblClick delegate.
        /// </summary>
        public void add_OnDblClick(IMessagesListEvents_OnDblClickEventHandler OnDblClick)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    this.Init();
                }

                // Create a new sink, sinkHelper, and AddRef it
                IMessagesListEvents_SinkHelper sinkHelper = new IMessagesListEvents_SinkHelper();

                int cookie = 0;

                // Unsafe call into server
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);

                // Store the cookie inside our sinkHelper object
                sinkHelper.m_dwCookie = cookie;

                // and add our delegate to our sinkHelper object
                sinkHelper.m_OnDblClickDelegate = OnDblClick;

                // and add the helper to our collection
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                global::System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as remove_OnActivate, matching on the OnDblClick delegate only. The release
        /// still waits until no sink for any event remains.
        /// </summary>
        public void remove_OnDblClick(IMessagesListEvents_OnDblClickEventHandler OnDblClick)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int sinkCount = this.m_aEventSinkHelpers.Count;

                    for (int i = 0; i < sinkCount; i++)
                    {
                        IMessagesListEvents_SinkHelper sinkHelper = (IMessagesListEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // compare the delegates
                        if ((sinkHelper.m_OnDblClickDelegate != null) && sinkHelper.m_OnDblClickDelegate.Equals(OnDblClick))
                        {
                            // remove sinkHelper
                            this.m_aEventSinkHelpers.RemoveAt(i);

                            // Unsafe call
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

                            // were done
                            if (sinkCount == 1)
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
                global::System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as add_OnActivate; the new sink carries only the OnDestroy delegate.
        /// </summary>
        public void add_OnDestroy(IMessagesListEvents_OnDestroyEventHandler OnDestroy)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    this.Init();
                }

                // Create a new sink, sinkHelper, and AddRef it
                IMessagesListEvents_SinkHelper sinkHelper = new IMessagesListEvents_SinkHelper();

                int cookie = 0;

                // Unsafe call into server
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);

                // Store the cookie inside our sinkHelper object
                sinkHelper.m_dwCookie = cookie;

                // and add our delegate to our sinkHelper object
                sinkHelper.m_OnDestroyDelegate = OnDestroy;

                // and add the helper to our collection
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                global::System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as remove_OnActivate, matching on the OnDestroy delegate only. The release
        /// still waits until no sink for any event remains.
        /// </summary>
        public void remove_OnDestroy(IMessagesListEvents_OnDestroyEventHandler OnDestroy)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int sinkCount = this.m_aEventSinkHelpers.Count;

                    for (int i = 0; i < sinkCount; i++)
                    {
                        IMessagesListEvents_SinkHelper sinkHelper = (IMessagesListEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // compare the delegates
                        if ((sinkHelper.m_OnDestroyDelegate != null) && sinkHelper.m_OnDestroyDelegate.Equals(OnDestroy))
                        {
                            // remove sinkHelper
                            this.m_aEventSinkHelpers.RemoveAt(i);

                            // Unsafe call
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

                            // were done
                            if (sinkCount == 1)
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
                global::System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as add_OnActivate; the new sink carries only the OnDeactivate delegate.
        /// </summary>
        public void add_OnDeactivate(IMessagesListEvents_OnDeactivateEventHandler OnDeactivate)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }

                // Create a new sink, sinkHelper, and AddRef it
                IMessagesListEvents_SinkHelper sinkHelper = new IMessagesListEvents_SinkHelper();

                int cookie = 0;

                // Unsafe call into server
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);

                // Store the cookie inside our sinkHelper object
                sinkHelper.m_dwCookie = cookie;

                // and add our delegate to our sinkHelper object
                sinkHelper.m_OnDeactivateDelegate = OnDeactivate;

                // and add the helper to our collection
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                global::System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as remove_OnActivate, matching on the OnDeactivate delegate only. The release
        /// still waits until no sink for any event remains.
        /// </summary>
        public void remove_OnDeactivate(IMessagesListEvents_OnDeactivateEventHandler OnDeactivate)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int sinkCount = this.m_aEventSinkHelpers.Count;

                    for (int i = 0; i < sinkCount; i++)
                    {
                        IMessagesListEvents_SinkHelper sinkHelper = (IMessagesListEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // compare the delegates
                        if ((sinkHelper.m_OnDeactivateDelegate != null) && sinkHelper.m_OnDeactivateDelegate.Equals(OnDeactivate))
                        {
                            // remove sinkHelper
                            this.m_aEventSinkHelpers.RemoveAt(i);

                            // Unsafe call
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

                            // were done
                            if (sinkCount == 1)
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
                global::System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as add_OnActivate; the new sink carries only the OnKeyPress delegate.
        /// </summary>
        public void add_OnKeyPress(IMessagesListEvents_OnKeyPressEventHandler OnKeyPress)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint == null)
                {
                    this.Init();
                }

                // Create a new sink, sinkHelper, and AddRef it
                IMessagesListEvents_SinkHelper sinkHelper = new IMessagesListEvents_SinkHelper();

                int cookie = 0;

                // Unsafe call into server
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);

                // Store the cookie inside our sinkHelper object
                sinkHelper.m_dwCookie = cookie;

                // and add our delegate to our sinkHelper object
                sinkHelper.m_OnKeyPressDelegate = OnKeyPress;

                // and add the helper to our collection
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                global::System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as remove_OnActivate, matching on the OnKeyPress delegate only. The release
        /// still waits until no sink for any event remains.
        /// </summary>
        public void remove_OnKeyPress(IMessagesListEvents_OnKeyPressEventHandler OnKeyPress)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int sinkCount = this.m_aEventSinkHelpers.Count;

                    for (int i = 0; i < sinkCount; i++)
                    {
                        IMessagesListEvents_SinkHelper sinkHelper = (IMessagesListEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // compare the delegates
                        if ((sinkHelper.m_OnKeyPressDelegate != null) && sinkHelper.m_OnKeyPressDelegate.Equals(OnKeyPress))
                        {
                            // remove sinkHelper
                            this.m_aEventSinkHelpers.RemoveAt(i);

                            // Unsafe call
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

                            // were done
                            if (sinkCount == 1)
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
                global::System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as add_OnActivate; the new sink carries only the OnPaint delegate.
        /// </summary>
        public void add_OnPaint(IMessagesListEvents_OnPaintEventHandler OnPaint)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if (m_ConnectionPoint == null)
                {
                    this.Init();
                }

                // Create a new sink, sinkHelper, and AddRef it
                IMessagesListEvents_SinkHelper sinkHelper = new IMessagesListEvents_SinkHelper();

                int cookie = 0;

                // Unsafe call into server
                this.m_ConnectionPoint.Advise(sinkHelper, out cookie);

                // Store the cookie inside our sinkHelper object
                sinkHelper.m_dwCookie = cookie;

                // and add our delegate to our sinkHelper object
                sinkHelper.m_OnPaintDelegate = OnPaint;

                // and add the helper to our collection
                this.m_aEventSinkHelpers.Add(sinkHelper);
            }
            finally
            {
                global::System.Threading.Monitor.Exit(this);
            }
        }

        /// <summary>
        /// Same steps as remove_OnActivate, matching on the OnPaint delegate only. The release
        /// still waits until no sink for any event remains.
        /// </summary>
        public void remove_OnPaint(IMessagesListEvents_OnPaintEventHandler OnPaint)
        {
            global::System.Threading.Monitor.Enter(this);
            try
            {
                if (this.m_aEventSinkHelpers != null)
                {
                    int sinkCount = this.m_aEventSinkHelpers.Count;

                    for (int i = 0; i < sinkCount; i++)
                    {
                        IMessagesListEvents_SinkHelper sinkHelper = (IMessagesListEvents_SinkHelper)this.m_aEventSinkHelpers[i];

                        // compare the delegates
                        if ((sinkHelper.m_OnPaintDelegate != null) && sinkHelper.m_OnPaintDelegate.Equals(OnPaint))
                        {
                            // remove sinkHelper
                            this.m_aEventSinkHelpers.RemoveAt(i);

                            // Unsafe call
                            this.m_ConnectionPoint.Unadvise(sinkHelper.m_dwCookie);

                            // were done
                            if (sinkCount == 1)
                            {
                                global::System.Runtime.InteropServices.Marshal.ReleaseComObject(this.m_ConnectionPoint);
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
                global::System.Threading.Monitor.Exit(this);
            }
        }
        #endregion

        #region IDisposable Members

        /// <summary>
        /// Runs the type's non-public Finalize through reflection, so Dispose does the same cleanup
        /// as finalization. Finalization is then suppressed, so the garbage collector does not run
        /// it a second time.
        /// </summary>
        public void Dispose()
        {
            this.GetType().GetMethod("Finalize", global::System.Reflection.BindingFlags.Instance | global::System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            global::System.GC.SuppressFinalize(this);
        }

        #endregion

    }
}
