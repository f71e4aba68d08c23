/*
 * Releases COM event connections for the event providers: each finalizer locks the instance and
 * passes its connection point, helper list and a cookie reader to one shared routine. That routine
 * unadvises each listed sink by its cookie, then releases the connection point, and swallows any
 * exception.
 */
namespace TELMETIA
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    /// <summary>
    /// The finalizers that the event providers' Dispose methods run: each unadvises every sink
    /// still connected and releases the connection point. Errors are ignored, as the COM object
    /// may already be gone.
    /// </summary>
    internal static class EventProviderCleanup
    {
        internal static void Release(IConnectionPoint connectionPoint, ArrayList sinkHelpers, Func<object, int> cookieOf)
        {
            try
            {
                // The list is null exactly when the connection point is, so this check also keeps
                // the loop off a null list.
                if (connectionPoint != null)
                {
                    foreach (object helper in sinkHelpers)
                    {
                        // If one Unadvise throws, the catch ends the whole block, so later sinks
                        // stay advised and the connection point is not released.
                        connectionPoint.Unadvise(cookieOf(helper));
                    }
                    Marshal.ReleaseComObject(connectionPoint);
                }
            }
            catch (Exception)
            {
            }
        }
    }

    internal sealed partial class IFoldersTreeEvents_EventProvider
    {
        ~IFoldersTreeEvents_EventProvider()
        {
            lock (this)
            {
                // The lambda reads the cookie from this provider's own sink type.
                EventProviderCleanup.Release(m_ConnectionPoint, m_aEventSinkHelpers, helper => ((IFoldersTreeEvents_SinkHelper)helper).m_dwCookie);
            }
        }
    }

    internal sealed partial class IMailboxesListEvents_EventProvider
    {
        ~IMailboxesListEvents_EventProvider()
        {
            lock (this)
            {
                EventProviderCleanup.Release(m_ConnectionPoint, m_aEventSinkHelpers, helper => ((IMailboxesListEvents_SinkHelper)helper).m_dwCookie);
            }
        }
    }

    internal sealed partial class IMessagesListEvents_EventProvider
    {
        ~IMessagesListEvents_EventProvider()
        {
            lock (this)
            {
                EventProviderCleanup.Release(m_ConnectionPoint, m_aEventSinkHelpers, helper => ((IMessagesListEvents_SinkHelper)helper).m_dwCookie);
            }
        }
    }
}
