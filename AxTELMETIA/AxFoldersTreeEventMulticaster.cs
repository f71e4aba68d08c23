/*
 * Turns the FoldersTree control's COM event callbacks, received through
 * TELMETIA.IFoldersTreeEvents, into calls on the owning AxFoldersTree wrapper. Each callback
 * builds an argument object and passes it, with the parent as sender, to the matching RaiseOnOn
 * method. ClassInterfaceType.None exposes only the event interface to COM, not a generated class
 * interface.
 */
namespace AxTELMETIA {
    using System;
    using System.Windows.Forms;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    ///This class contains the event-multicasting logic for the coclass FoldersTree.
    ///</summary>
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public class AxFoldersTreeEventMulticaster : TELMETIA.IFoldersTreeEvents {
        /// <summary>
        /// Target and sender for every forwarded event; it is set once in the constructor and never
        /// checked for null.
        /// </summary>
        private AxTELMETIA.AxFoldersTree parent;
        
        public AxFoldersTreeEventMulticaster(AxTELMETIA.AxFoldersTree parent) {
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
        /// The key arrives by reference, so it is copied into the event object and handlers may
        /// replace e.key. Whatever value remains after they return is written back to the COM
        /// caller.
        /// </summary>
        public virtual void OnKeyPress(ref short key) {
            IFoldersTreeEvents_OnKeyPressEvent e = new IFoldersTreeEvents_OnKeyPressEvent(key);
            this.parent.RaiseOnOnKeyPress(parent, e);
            key = e.key;
        }
        
        public virtual void OnPaint() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnPaint(parent, e);
        }
    }
}
