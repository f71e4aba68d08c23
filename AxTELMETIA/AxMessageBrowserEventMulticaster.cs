namespace AxTELMETIA {


    /// <summary>
    /// No class interface is generated, so COM reaches this sink only through
    /// IMessageBrowserEvents.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxMessageBrowserEventMulticaster : TELMETIA.IMessageBrowserEvents {

        private AxMessageBrowser parent;

        /// <summary>
        /// Every event is forwarded to parent, so it must not be null when the control fires.
        /// </summary>
        public AxMessageBrowserEventMulticaster(AxMessageBrowser parent) {
            this.parent = parent;
        }

        /// <summary>
        ///Called when OnActivate is fired.
        /// </summary>
        public virtual void OnActivate() {
            System.EventArgs e = new System.EventArgs();
            // The wrapper, not this sink, is the sender, so handlers see the hosting control.
            this.parent.RaiseOnOnActivate(parent, e);
        }

        /// <summary>
        ///Called when OnClick is fired.
        /// </summary>
        public virtual void OnClick() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnClick(parent, e);
        }

        /// <summary>
        ///Called when OnCreate is fired.
        /// </summary>
        public virtual void OnCreate() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnCreate(parent, e);
        }

        /// <summary>
        ///Called when OnDblClick is fired.
        /// </summary>
        public virtual void OnDblClick() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnDblClick(parent, e);
        }

        /// <summary>
        ///Called when OnDestroy is fired.
        /// </summary>
        public virtual void OnDestroy() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnDestroy(parent, e);
        }

        /// <summary>
        ///Called when OnDeactivate is fired.
        /// </summary>
        public virtual void OnDeactivate() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnDeactivate(parent, e);
        }

        /// <summary>
        ///Called when OnKeyPress is fired.
        /// </summary>
        public virtual void OnKeyPress(ref short key) {
            // The event object carries the incoming key code so handlers can read and replace it.
            AxTELMETIA.IMessageBrowserEvents_OnKeyPressEvent e = new AxTELMETIA.IMessageBrowserEvents_OnKeyPressEvent(key);
            this.parent.RaiseOnOnKeyPress(parent, e);
            // Copy the handler's key back through the ref parameter so the control receives it;
            // without this, a change to e.key would be lost.
            key = e.key;
        }

        /// <summary>
        ///Called when OnPaint is fired.
        /// </summary>
        public virtual void OnPaint() {
            System.EventArgs e = new System.EventArgs();
            this.parent.RaiseOnOnPaint(parent, e);
        }
    }
}
