/*
 * Checks the runtime-generated event providers of the control interop types without creating any
 * COM control. Connectable takes the control's part as both connection point container and
 * connection point: it records each advised sink under a cookie and calls the sinks on demand.
 * Provider builds the event provider for an event interface around it by reflection. The tests add
 * and remove handlers through that provider, then watch the sink table and the handlers' effects.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices.ComTypes;
using TELMETIA;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// A connectable object of the test's own making: one connection point for one event
    /// interface, which fires events to every advised sink.
    /// </summary>
    class Connectable : IConnectionPointContainer, IConnectionPoint
    {
        readonly Guid events;
        int nextCookie = 1;
        public readonly Dictionary<int, object> Sinks = new Dictionary<int, object>();

        public Connectable(Type eventInterface) { events = eventInterface.GUID; }

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            // Any IID other than the one given to the constructor fails, so a provider built for
            // one event interface cannot attach to a Connectable made for another.
            if (riid != events) throw new ArgumentException("no such connection point");
            ppCP = this;
        }
        /// <summary>
        /// Cookies start at 1 and grow by one, so each advise gets a distinct key. Unadvise with an
        /// unknown cookie removes nothing and does not throw.
        /// </summary>
        public void Advise(object pUnkSink, out int pdwCookie) { pdwCookie = nextCookie++; Sinks.Add(pdwCookie, pUnkSink); }
        public void Unadvise(int dwCookie) { Sinks.Remove(dwCookie); }
        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotImplementedException(); }
        public void GetConnectionInterface(out Guid pIID) { throw new NotImplementedException(); }
        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { throw new NotImplementedException(); }
        public void EnumConnections(out IEnumConnections ppEnum) { throw new NotImplementedException(); }

        /// <summary>
        /// Copying the sinks first lets a handler unadvise during firing without breaking the
        /// enumeration. Each sink must implement T, or the cast throws.
        /// </summary>
        public void Fire<T>(Action<T> call) { foreach (object sink in new List<object>(Sinks.Values)) call((T)sink); }

        public static object Provider(Type eventInterface, object container)
        {
            // The provider type is looked up by name beside the event interface and is built
            // through a non-public constructor taking the container, hence the binding flags. A
            // missing type makes GetType return null, and CreateInstance then throws.
            Type provider = eventInterface.Assembly.GetType(eventInterface.FullName + "_EventProvider");
            return Activator.CreateInstance(provider, System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public | System.Reflection.BindingFlags.NonPublic, null, new[] { container }, null);
        }
    }

    public class EventProviderTests
    {
        [Fact]
        public void SubscribedHandlerRunsWhenTheControlFiresAndUnsubscribingUnadvises()
        {
            var control = new Connectable(typeof(IMessagesListEvents));
            var events = (IMessagesListEvents_Event)Connectable.Provider(typeof(IMessagesListEvents), control);
            int clicks = 0;
            IMessagesListEvents_OnClickEventHandler onClick = () => clicks++;
            IMessagesListEvents_OnKeyPressEventHandler onKey = (ref short key) => key = (short)'B';

            events.add_OnClick(onClick);
            events.add_OnKeyPress(onKey);
            control.Fire<IMessagesListEvents>(sink => sink.OnClick());
            short pressed = (short)'a';
            control.Fire<IMessagesListEvents>(sink => sink.OnKeyPress(ref pressed));

            Assert.Equal(1, clicks);
            Assert.Equal((short)'B', pressed);

            events.remove_OnClick(onClick);
            control.Fire<IMessagesListEvents>(sink => sink.OnClick());

            Assert.Equal(1, clicks);
            // Only the key-press sink remains: each added handler got its own sink, and removing
            // onClick unadvised just that one.
            Assert.Single(control.Sinks);
        }

        [Theory]
        [InlineData(typeof(IFoldersTreeEvents))]
        [InlineData(typeof(IMailboxesListEvents))]
        [InlineData(typeof(IMessageBrowserEvents))]
        [InlineData(typeof(IMessagesListEvents))]
        public void DisposeUnadvisesEverySinkStillConnected(Type eventInterface)
        {
            var control = new Connectable(eventInterface);
            object provider = Connectable.Provider(eventInterface, control);
            foreach (string name in new[] { "add_OnClick", "add_OnPaint" })
            {
                var add = provider.GetType().GetMethod(name);
                // The OnClick and OnPaint delegates take no parameters, so both bind to Nothing,
                // and the two adds give two sinks.
                add.Invoke(provider, new object[] { Delegate.CreateDelegate(add.GetParameters()[0].ParameterType, this, nameof(Nothing)) });
            }
            Assert.Equal(2, control.Sinks.Count);

            ((IDisposable)provider).Dispose();

            Assert.Empty(control.Sinks);
        }

        void Nothing() { }
    }
}
