/*
 * Lets .NET code subscribe handlers to a COM object's folders-tree events through one connection
 * point, looked up from the container passed to the constructor. Each add_ method finds that
 * connection point through Init if it is not yet held, wraps the handler in a new sink helper,
 * advises the sink with the connection point, and keeps the helper and its cookie in a shared
 * list. Each remove_ method finds the first helper holding an equal delegate of its own kind and
 * unadvises it by cookie. If that helper was the last one of any kind, the method also releases
 * the connection point and drops the list, so the next add starts over. All add and remove calls
 * lock on the instance.
 */
namespace TELMETIA {
    using System;
    using System.Collections;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    internal sealed partial class IFoldersTreeEvents_EventProvider : IFoldersTreeEvents_Event, IDisposable {
        /// <summary>
        /// The COM object given to the constructor, queried whenever Init needs a fresh connection
        /// point; this class never releases it.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink helper per add of any event kind; it is null before the first add and
        /// again after the last remove, which is why each remove method checks it first.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Called only from add methods while m_ConnectionPoint is null, so it also starts a fresh,
        /// empty helper list for the new connection.
        /// </summary>
        private void Init() {
            IConnectionPoint connectionPoint = null;
            // The interface ID of the outgoing event interface, built from its 16 raw bytes;
            // FindConnectionPoint uses it to pick the matching connection point.
            Guid guid = new Guid(new byte[] { 199, 2, 44, 160, 148, 198, 99, 69, 179, 70, 244, 204, 223, 209, 254, 185 });
            m_ConnectionPointContainer.FindConnectionPoint(ref guid, out connectionPoint);
            this.m_ConnectionPoint = connectionPoint;
            // The list is created after the connection point is stored, so a lookup that throws
            // leaves m_ConnectionPoint null and the next add calls Init again.
            m_aEventSinkHelpers = new ArrayList();
        }
        public void add_OnActivate(IFoldersTreeEvents_OnActivateEventHandler handler) {
            // The lock makes the null check, Init and the list append atomic with respect to other
            // adds and removes on this instance.
            lock (this) {
                if (null == this.m_ConnectionPoint) {
                    Init();
                }
                // Every add gets its own sink and its own Advise, so adding the same handler twice
                // creates two subscriptions, each needing its own remove.
                IFoldersTreeEvents_SinkHelper helper = new IFoldersTreeEvents_SinkHelper();
                int cookie = 0;
                // The cookie returned by Advise identifies this subscription, and Unadvise accepts
                // nothing else, so it is kept on the helper.
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // Only the OnActivate slot is set; remove_OnActivate matches on this field, and
                // the other remove methods skip this helper because their slot is null.
                helper.m_OnActivateDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
        }
        public void remove_OnActivate(IFoldersTreeEvents_OnActivateEventHandler handler) {
            lock (this) {
                if (null != m_aEventSinkHelpers) {
                    int index = 0;
                    // Count is read before removal and includes helpers of every event kind, so
                    // the release below fires only when the list held exactly one helper, the last
                    // subscription overall.
                    int count = m_aEventSinkHelpers.Count;
                    if (index < count) {
                        do {
                            IFoldersTreeEvents_SinkHelper helper = (IFoldersTreeEvents_SinkHelper) m_aEventSinkHelpers[index];
                            // Delegate Equals compares target and method, so a different delegate
                            // instance wrapping the same method on the same object still matches.
                            if ((null != helper.m_OnActivateDelegate) && (helper.m_OnActivateDelegate.Equals(handler) == true)) {
                                // Example: with helpers [OnActivate A, OnClick B], removing A sees
                                // count 2, removes index 0 and unadvises, but keeps the connection
                                // because B remains.
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Releasing the connection point and nulling both fields returns
                                // the provider to its starting state; the next add runs Init and
                                // looks the connection point up again.
                                if (count <= 1) {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                // The loop stops at the first match, so a call removes only one of
                                // several equal subscriptions.
                                break;
                            }
                        } while (++index < count);
                    }
                }
            }
        }
        public void add_OnClick(IFoldersTreeEvents_OnClickEventHandler handler) {
            lock (this) {
                // This is the same lookup as in add_OnActivate: whichever event kind is subscribed
                // first triggers Init, and later kinds share its connection point.
                if (null == this.m_ConnectionPoint) {
                    Init();
                }
                IFoldersTreeEvents_SinkHelper helper = new IFoldersTreeEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The handler goes into the OnClick slot, and the other slots on this helper stay
                // null, which the null checks in the remove methods rely on.
                helper.m_OnClickDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
        }
        public void remove_OnClick(IFoldersTreeEvents_OnClickEventHandler handler) {
            lock (this) {
                // When the list is null there was no add since the last full release, so there is
                // nothing to unadvise.
                if (null != m_aEventSinkHelpers) {
                    int index = 0;
                    int count = m_aEventSinkHelpers.Count;
                    if (index < count) {
                        do {
                            IFoldersTreeEvents_SinkHelper helper = (IFoldersTreeEvents_SinkHelper) m_aEventSinkHelpers[index];
                            // Only helpers created by add_OnClick have this slot set, so handlers
                            // of other kinds are never unadvised here even if they wrap the same
                            // method.
                            if ((null != helper.m_OnClickDelegate) && (helper.m_OnClickDelegate.Equals(handler) == true)) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1) {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        } while (++index < count);
                    }
                }
            }
        }
        public void add_OnCreate(IFoldersTreeEvents_OnCreateEventHandler handler) {
            lock (this) {
                // The connection point and list are shared by every event kind, so this Init call
                // runs only when no subscription of any kind exists.
                if (null == this.m_ConnectionPoint) {
                    Init();
                }
                IFoldersTreeEvents_SinkHelper helper = new IFoldersTreeEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The helper is added to the list only after Advise returns, so an Advise that
                // throws leaves the list unchanged.
                helper.m_OnCreateDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
        }
        public void remove_OnCreate(IFoldersTreeEvents_OnCreateEventHandler handler) {
            lock (this) {
                if (null != m_aEventSinkHelpers) {
                    int index = 0;
                    int count = m_aEventSinkHelpers.Count;
                    if (index < count) {
                        do {
                            IFoldersTreeEvents_SinkHelper helper = (IFoldersTreeEvents_SinkHelper) m_aEventSinkHelpers[index];
                            if ((null != helper.m_OnCreateDelegate) && (helper.m_OnCreateDelegate.Equals(handler) == true)) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Example: with a single OnCreate helper, count is 1; after
                                // RemoveAt and Unadvise the list is empty, so the COM reference to
                                // the connection point is released.
                                if (count <= 1) {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        } while (++index < count);
                    }
                }
            }
        }
        public void add_OnDblClick(IFoldersTreeEvents_OnDblClickEventHandler handler) {
            lock (this) {
                // The null check runs under the lock, so two threads adding at once cannot both
                // call Init.
                if (null == this.m_ConnectionPoint) {
                    Init();
                }
                IFoldersTreeEvents_SinkHelper helper = new IFoldersTreeEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // Only the OnDblClick slot is set; remove_OnDblClick finds this helper by that
                // field.
                helper.m_OnDblClickDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
        }
        public void remove_OnDblClick(IFoldersTreeEvents_OnDblClickEventHandler handler) {
            lock (this) {
                // A remove on a fresh provider, or after everything was removed, finds the list
                // null and returns at once.
                if (null != m_aEventSinkHelpers) {
                    int index = 0;
                    int count = m_aEventSinkHelpers.Count;
                    if (index < count) {
                        do {
                            IFoldersTreeEvents_SinkHelper helper = (IFoldersTreeEvents_SinkHelper) m_aEventSinkHelpers[index];
                            if ((null != helper.m_OnDblClickDelegate) && (helper.m_OnDblClickDelegate.Equals(handler) == true)) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                // The helper is taken out of the list before Unadvise, using the
                                // cookie saved at add time.
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1) {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        } while (++index < count);
                    }
                }
            }
        }
        public void add_OnDestroy(IFoldersTreeEvents_OnDestroyEventHandler handler) {
            lock (this) {
                // The add methods use a null connection point as the signal that Init must run.
                if (null == this.m_ConnectionPoint) {
                    Init();
                }
                IFoldersTreeEvents_SinkHelper helper = new IFoldersTreeEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The OnDestroy slot is filled last, after the cookie, so the helper's other slots
                // stay null.
                helper.m_OnDestroyDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
        }
        public void remove_OnDestroy(IFoldersTreeEvents_OnDestroyEventHandler handler) {
            lock (this) {
                if (null != m_aEventSinkHelpers) {
                    int index = 0;
                    int count = m_aEventSinkHelpers.Count;
                    if (index < count) {
                        do {
                            IFoldersTreeEvents_SinkHelper helper = (IFoldersTreeEvents_SinkHelper) m_aEventSinkHelpers[index];
                            // The match compares only the OnDestroy slot, so an equal delegate
                            // stored under another event kind is not removed here.
                            if ((null != helper.m_OnDestroyDelegate) && (helper.m_OnDestroyDelegate.Equals(handler) == true)) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // Because count includes every kind, removing the last OnDestroy
                                // handler keeps the connection while handlers of other kinds
                                // remain.
                                if (count <= 1) {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        } while (++index < count);
                    }
                }
            }
        }
        public void add_OnDeactivate(IFoldersTreeEvents_OnDeactivateEventHandler handler) {
            lock (this) {
                if (null == this.m_ConnectionPoint) {
                    Init();
                }
                IFoldersTreeEvents_SinkHelper helper = new IFoldersTreeEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The handler goes into the OnDeactivate slot; the helper and its cookie then
                // belong to the shared list until a matching remove.
                helper.m_OnDeactivateDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
        }
        public void remove_OnDeactivate(IFoldersTreeEvents_OnDeactivateEventHandler handler) {
            lock (this) {
                if (null != m_aEventSinkHelpers) {
                    int index = 0;
                    int count = m_aEventSinkHelpers.Count;
                    if (index < count) {
                        do {
                            IFoldersTreeEvents_SinkHelper helper = (IFoldersTreeEvents_SinkHelper) m_aEventSinkHelpers[index];
                            if ((null != helper.m_OnDeactivateDelegate) && (helper.m_OnDeactivateDelegate.Equals(handler) == true)) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                // The release happens only when this was the last helper overall;
                                // otherwise the connection stays open for the remaining
                                // subscriptions.
                                if (count <= 1) {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        } while (++index < count);
                    }
                }
            }
        }
        public void add_OnKeyPress(IFoldersTreeEvents_OnKeyPressEventHandler handler) {
            lock (this) {
                if (null == this.m_ConnectionPoint) {
                    Init();
                }
                IFoldersTreeEvents_SinkHelper helper = new IFoldersTreeEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The OnKeyPress slot is set, and its cookie is kept so remove_OnKeyPress can
                // unadvise this subscription alone.
                helper.m_OnKeyPressDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
        }
        public void remove_OnKeyPress(IFoldersTreeEvents_OnKeyPressEventHandler handler) {
            lock (this) {
                if (null != m_aEventSinkHelpers) {
                    int index = 0;
                    int count = m_aEventSinkHelpers.Count;
                    if (index < count) {
                        do {
                            IFoldersTreeEvents_SinkHelper helper = (IFoldersTreeEvents_SinkHelper) m_aEventSinkHelpers[index];
                            // Delegate equality, not reference identity, decides the match, so
                            // passing the same method group again removes the earlier
                            // subscription.
                            if ((null != helper.m_OnKeyPressDelegate) && (helper.m_OnKeyPressDelegate.Equals(handler) == true)) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1) {
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        } while (++index < count);
                    }
                }
            }
        }
        public void add_OnPaint(IFoldersTreeEvents_OnPaintEventHandler handler) {
            lock (this) {
                if (null == this.m_ConnectionPoint) {
                    Init();
                }
                IFoldersTreeEvents_SinkHelper helper = new IFoldersTreeEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(helper, out cookie);
                helper.m_dwCookie = cookie;
                // The OnPaint slot is set; as with every add, one Advise is made per handler, not
                // per event kind.
                helper.m_OnPaintDelegate = handler;
                m_aEventSinkHelpers.Add(helper);
            }
        }
        public void remove_OnPaint(IFoldersTreeEvents_OnPaintEventHandler handler) {
            lock (this) {
                if (null != m_aEventSinkHelpers) {
                    int index = 0;
                    int count = m_aEventSinkHelpers.Count;
                    if (index < count) {
                        do {
                            IFoldersTreeEvents_SinkHelper helper = (IFoldersTreeEvents_SinkHelper) m_aEventSinkHelpers[index];
                            if ((null != helper.m_OnPaintDelegate) && (helper.m_OnPaintDelegate.Equals(handler) == true)) {
                                m_aEventSinkHelpers.RemoveAt(index);
                                m_ConnectionPoint.Unadvise(helper.m_dwCookie);
                                if (count <= 1) {
                                    // Marshal.ReleaseComObject drops the runtime's reference to
                                    // the connection point, and the field is nulled right after so
                                    // it is not used again.
                                    Marshal.ReleaseComObject(m_ConnectionPoint);
                                    m_ConnectionPoint = null;
                                    m_aEventSinkHelpers = null;
                                }
                                break;
                            }
                        } while (++index < count);
                    }
                }
            }
        }
        /// <summary>
        /// This field is null until the first add and after the last remove; add methods call Init
        /// when it is null, and remove methods release it once the helper list empties.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// The constructor only stores the container, and no COM call happens until the first
        /// handler is added. The cast throws InvalidCastException if the object does not implement
        /// IConnectionPointContainer.
        /// </summary>
        public IFoldersTreeEvents_EventProvider(object container) {
            m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }
        public void Dispose() {
            // Finalize is called on this instance through reflection; because reflection invokes
            // virtual methods on the runtime type, any Finalize override of this class runs now.
            typeof(object).GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);

            // This keeps the garbage collector from running the finalizer again later, since its
            // work has already run here.
            GC.SuppressFinalize(this);
        
        }
    }
}
