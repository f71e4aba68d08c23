/*
 * Receives event calls through the IMessageBrowserEvents interface and relays each one to a
 * matching public delegate field, so a handler is attached by assigning that field. Each callback
 * checks its own field first and does nothing when it is null, so events without a handler are
 * dropped.
 */
namespace TELMETIA
{
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class IMessageBrowserEvents_SinkHelper : IMessageBrowserEvents
    {
        /// <summary>
        /// The fields are public so the owner can attach or replace a handler by direct assignment,
        /// and a null field means no handler.
        /// </summary>
        public IMessageBrowserEvents_OnActivateEventHandler m_OnActivateDelegate;
        public IMessageBrowserEvents_OnClickEventHandler m_OnClickDelegate;
        public IMessageBrowserEvents_OnCreateEventHandler m_OnCreateDelegate;
        public IMessageBrowserEvents_OnDblClickEventHandler m_OnDblClickDelegate;
        public IMessageBrowserEvents_OnDestroyEventHandler m_OnDestroyDelegate;
        public IMessageBrowserEvents_OnDeactivateEventHandler m_OnDeactivateDelegate;
        public IMessageBrowserEvents_OnKeyPressEventHandler m_OnKeyPressDelegate;
        public IMessageBrowserEvents_OnPaintEventHandler m_OnPaintDelegate;
        /// <summary>
        /// Starts at zero, and nothing in this class reads or changes it.
        /// </summary>
        public int m_dwCookie;

        internal IMessageBrowserEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_OnActivateDelegate = null;
            this.m_OnClickDelegate = null;
            this.m_OnCreateDelegate = null;
            this.m_OnDblClickDelegate = null;
            this.m_OnDestroyDelegate = null;
            this.m_OnDeactivateDelegate = null;
            this.m_OnKeyPressDelegate = null;
            this.m_OnPaintDelegate = null;
        }

        public void OnActivate()
        {
            if (this.m_OnActivateDelegate != null)
            {
                this.m_OnActivateDelegate();
            }
        }

        public void OnClick()
        {
            if (this.m_OnClickDelegate != null)
            {
                this.m_OnClickDelegate();
            }
        }

        public void OnCreate()
        {
            if (this.m_OnCreateDelegate != null)
            {
                this.m_OnCreateDelegate();
            }
        }

        public void OnDblClick()
        {
            if (this.m_OnDblClickDelegate != null)
            {
                this.m_OnDblClickDelegate();
            }
        }

        public void OnDeactivate()
        {
            if (this.m_OnDeactivateDelegate != null)
            {
                this.m_OnDeactivateDelegate();
            }
        }

        public void OnDestroy()
        {
            if (this.m_OnDestroyDelegate != null)
            {
                this.m_OnDestroyDelegate();
            }
        }

        /// <summary>
        /// The key code is passed by reference, so the handler can change it and the change travels
        /// back to the caller; with no handler the key returns unchanged.
        /// </summary>
        public void OnKeyPress(ref short key)
        {
            if (this.m_OnKeyPressDelegate != null)
            {
                this.m_OnKeyPressDelegate(ref key);
            }
        }

        public void OnPaint()
        {
            if (this.m_OnPaintDelegate != null)
            {
                this.m_OnPaintDelegate();
            }
        }
    }
}
