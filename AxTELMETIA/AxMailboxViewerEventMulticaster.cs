/*
 * Turns the MailboxViewer control's COM event callbacks, received through
 * TELMETIA.IMailboxesListEvents, into calls on the owning AxMailboxViewer wrapper. Each callback
 * hands an argument object, with the parent as sender, to the matching RaiseOnOn method, and the
 * parent is the only shared state. ClassInterfaceType.None exposes only the event interface to
 * COM.
 */
namespace AxTELMETIA {
    using System;
    using System.Windows.Forms;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    ///This class contains the event-multicasting logic for the coclass MailboxViewer.
    ///</summary>
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class AxMailboxViewerEventMulticaster : TELMETIA.IMailboxesListEvents {
        /// <summary>
        /// Wrapper that raises each forwarded event; it is fixed by the constructor.
        /// </summary>
        private AxTELMETIA.AxMailboxViewer parent;
        
        public AxMailboxViewerEventMulticaster(AxTELMETIA.AxMailboxViewer parent) {
            this.parent = parent;
        }
        public virtual void OnActivate() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnActivate(parent, e);
        }
        
        public virtual void OnClick() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnClick(parent, e);
        }
        
        public virtual void OnCreate() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnCreate(parent, e);
        }
        
        public virtual void OnDblClick() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnDblClick(parent, e);
        }
        
        public virtual void OnDestroy() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnDestroy(parent, e);
        }
        
        public virtual void OnDeactivate() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnDeactivate(parent, e);
        }
        
        /// <summary>
        /// The ref key is wrapped in the event object, and e.key is copied back after the handlers
        /// run. This lets a handler change the key that the COM caller receives.
        /// </summary>
        public virtual void OnKeyPress(ref short key) {
            IMailboxesListEvents_OnKeyPressEvent e = new IMailboxesListEvents_OnKeyPressEvent(key);
            this.parent.RaiseOnOnKeyPress(parent, e);
            key = e.key;
        }
        
        public virtual void OnPaint() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnPaint(parent, e);
        }
        
        /// <summary>
        /// Mailbox and list changes carry no parameters from COM, so handlers receive empty
        /// EventArgs and learn only that a change happened.
        /// </summary>
        public virtual void OnMailboxChange() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnMailboxChange(parent, e);
        }
        
        public virtual void OnListChange() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnListChange(parent, e);
        }
    }
}
