/*
 * Checks that the multicaster hands control events to the wrapped list's handlers with the list as
 * sender, and copies a handler's key change back.
 */
using System;
using AxTELMETIA;
using Xunit;

namespace CSharpTests
{
    public class MulticasterTests
    {
        [Fact]
        public void ControlEventReachesTheFormHandlerAndTheChangedKeyGoesBack()
        {
            var list = new AxMessagesList();
            object clickSender = null, keySender = null;
            list.OnClick += (sender, e) => clickSender = sender;
            list.OnKeyPress += (sender, e) => { keySender = sender; e.key = (short)'B'; };
            var multicaster = new AxMessagesListEventMulticaster(list);

            multicaster.OnClick();
            short key = (short)'a';
            // The key starts as 'a' and the KeyPress handler sets e.key to 'B', which must come
            // back through ref.
            multicaster.OnKeyPress(ref key);

            Assert.Same(list, clickSender);
            Assert.Same(list, keySender);
            Assert.Equal((short)'B', key);
        }
    }
}
