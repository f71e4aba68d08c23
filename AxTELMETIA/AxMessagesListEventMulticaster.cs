/*
 * Receives event callbacks from the TELMETIA messages-list control through its IMessagesListEvents
 * interface and forwards each one to the owning AxMessagesList wrapper. The wrapper raises the
 * matching .NET event with itself as sender. Most callbacks carry no data and get a fresh
 * EventArgs, while the key-press callback round-trips its key through an event object.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;
namespace AxTELMETIA {
    /// <summary>
    /// With ClassInterfaceType.None, COM sees only the implemented event interface and no generated
    /// class interface.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxMessagesListEventMulticaster : TELMETIA.IMessagesListEvents {

        /// <summary>
        /// Set once by the constructor and used by every callback, so a null parent would make each
        /// callback throw.
        /// </summary>
        private AxMessagesList parent;

        public AxMessagesListEventMulticaster(AxMessagesList parent) {
            this.parent = parent;
        }

        public virtual void OnActivate() {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnActivate(parent, e);
        }

        public virtual void OnClick() {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnClick(parent, e);
        }

        public virtual void OnCreate() {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnCreate(parent, e);
        }

        public virtual void OnDblClick() {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnDblClick(parent, e);
        }

        public virtual void OnDestroy() {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnDestroy(parent, e);
        }

        public virtual void OnDeactivate() {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnDeactivate(parent, e);
        }

        /// <summary>
        /// The key goes in through the event object, and whatever e.key holds after the handlers
        /// run is written back to the ref parameter. For example, 97 in becomes 0 out if e.key ends
        /// as 0.
        /// </summary>
        public virtual void OnKeyPress(ref short key) {
            IMessagesListEvents_OnKeyPressEvent e = new IMessagesListEvents_OnKeyPressEvent(key);
            parent.RaiseOnOnKeyPress(parent, e);
            key = e.key;
        }

        public virtual void OnPaint() {
            System.EventArgs e = new System.EventArgs();
            parent.RaiseOnOnPaint(parent, e);
        }
    }
}
